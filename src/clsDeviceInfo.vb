''' <summary>
''' Holds a device's identity, code revisions and compatibility values. SetDeviceInfoValues fills
''' the first eight fields from a byte list in a fixed order, while the run-side values and the
''' batch code can also be set directly through their properties. clone copies every field; since
''' all are value types or String, the copy shares no mutable state with the original.
''' </summary>
<Serializable()> _
Public Class clsDeviceInfo

    Private btmSlaveID As Byte
    Private usmModuleID As UShort
    Private btmBootRunCompatibility As Byte
    Private usmBootCodeRevision As UShort
    Private btmBaseBootExtnBootCompatibility As Byte

    Private usmRunCodeRevision As UShort
    Private btmBaseRunExtnRunCompatibility As Byte
    Private usmLadderCompatibility As UShort
    Private strmBatchCode As String

    Public ReadOnly Property btpSlaveID() As Byte
        Get
            Return btmSlaveID
        End Get
    End Property

    Public ReadOnly Property uspModuleID() As UShort
        Get
            Return usmModuleID
        End Get
    End Property

    Public ReadOnly Property btpBootRunCompatibility() As Byte
        Get
            Return btmBootRunCompatibility
        End Get
    End Property

    Public ReadOnly Property uspBootCodeRevision() As UShort
        Get
            Return usmBootCodeRevision
        End Get
    End Property

    Public ReadOnly Property btpBaseBootExtnBootCompatibility() As Byte
        Get
            Return btmBaseBootExtnBootCompatibility
        End Get
    End Property

    Public Property uspRunCodeRevision() As UShort
        Get
            Return usmRunCodeRevision
        End Get
        Set(ByVal value As UShort)
            usmRunCodeRevision = value
        End Set
    End Property

    Public Property btpBaseRunExtnRunCompatibility() As Byte
        Get
            Return btmBaseRunExtnRunCompatibility
        End Get
        Set(ByVal value As Byte)
            btmBaseRunExtnRunCompatibility = value
        End Set
    End Property

    Public Property uspLadderCompatibility() As UShort
        Get
            Return usmLadderCompatibility
        End Get
        Set(ByVal value As UShort)
            usmLadderCompatibility = value
        End Set
    End Property

    Public Property strpBatchCode() As String
        Get
            Return strmBatchCode
        End Get
        Set(ByVal value As String)
            strmBatchCode = value
        End Set
    End Property

    Public Function clone() As clsDeviceInfo
        Return CType(Me.MemberwiseClone(), clsDeviceInfo)
    End Function

    Public Sub SetDeviceInfoValues(ByRef lbDeviceInfo As List(Of Byte))
        ' The eight fields take 12 bytes: four Byte fields at one byte each plus four UShort
        ' fields at two bytes each. A shorter list leaves every field unchanged.
        If lbDeviceInfo.Count >= 12 Then
            ' Each call takes the next field from lbDeviceInfo, so this order must match the byte
            ' layout; strmBatchCode is not part of this data.
            ConvertBytesToData(lbDeviceInfo, btmSlaveID)
            ConvertBytesToData(lbDeviceInfo, usmModuleID)
            ConvertBytesToData(lbDeviceInfo, btmBootRunCompatibility)
            ConvertBytesToData(lbDeviceInfo, usmBootCodeRevision)
            ConvertBytesToData(lbDeviceInfo, btmBaseBootExtnBootCompatibility)
            ConvertBytesToData(lbDeviceInfo, usmRunCodeRevision)
            ConvertBytesToData(lbDeviceInfo, btmBaseRunExtnRunCompatibility)
            ConvertBytesToData(lbDeviceInfo, usmLadderCompatibility)
        End If
    End Sub

End Class
