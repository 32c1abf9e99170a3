''' <summary>
''' The pulse-width modulation block: enabled through its En pin, its pulse train is made by the
''' device's own timer output, so the scan has nothing to compute for it.
''' </summary>
<Serializable()> Public Class clsPwm
    Inherits clsCoil

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        lmPinName.Add(ResrcF.GetString("En"))
        usmNumOfIps = 1
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))
        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
    End Sub

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The header byte 96, the block type and the index, as the other blocks write them.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, CByte(96))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
            End If
        End Set
    End Property

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
    End Sub

    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)
    End Sub

    Public Overrides Sub InitWatchColl()
    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
    End Sub

    Public Overrides Sub ReConfigureVariables()
    End Sub

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
    End Sub

    Public Overrides Function GetParameters() As ArrayList
        GetParameters = New ArrayList
        GetParameters.Add(strpName)
        GetParameters.Add(strpDescription(False))
    End Function
End Class
