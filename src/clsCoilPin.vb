''' <summary>
''' A grid cell standing for one input pin of a block: the rung of its row feeds that pin. A block
''' with several input pins takes one row per pin, each ending in a clsCoilPin; uspIndex is the
''' pin's number and pin 0 draws the block.
''' </summary>
<Serializable()> Public Class clsCoilPin
    Inherits clsCell

    Public SfbCoil As clsCell
    Private usmPin As UShort

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
    End Sub

    Public Sub New(ByVal ovGrid As clsGrid, ByVal ovSfbCoil As clsCell, ByVal usvPin As UShort)
        MyBase.New(ovGrid)
        SfbCoil = ovSfbCoil
        usmPin = usvPin
    End Sub

    Public Overrides Property btpType() As Byte
        Get
            Return SfbCoil.btpType
        End Get
        Set(ByVal value As Byte)
            SfbCoil.btpType = value
        End Set
    End Property

    Public Overrides Property uspIndex() As UShort
        Get
            Return usmPin
        End Get
        Set(ByVal value As UShort)
            usmPin = value
        End Set
    End Property

    Public Overrides Property strpName() As String
        Get
            Return SfbCoil.strpName
        End Get
        Set(ByVal value As String)
            SfbCoil.strpName = value
        End Set
    End Property

    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            Return SfbCoil.strpDescription(blnvFullDescription)
        End Get
    End Property

    Public Overrides Property uspSfbIndex() As UShort
        Get
            Return SfbCoil.uspSfbIndex
        End Get
        Set(ByVal value As UShort)
            SfbCoil.uspSfbIndex = value
        End Set
    End Property

    Public Overrides Property blnpOutput() As Boolean
        Get
            Return SfbCoil.blnpOutput
        End Get
        Set(ByVal value As Boolean)
            SfbCoil.blnpOutput = value
        End Set
    End Property

    ''' <summary>
    ''' Pin 0 carries the block's data; the other pins carry none.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            If usmPin = 0 Then Return SfbCoil.lpData(btmSetVal)
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If usmPin = 0 Then SfbCoil.lpData(btmSetVal) = value
        End Set
    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return SfbCoil.strpGetHelpID
        End Get
    End Property

    Public Overrides Sub Draw(ByVal ptvPos As Point)
        If usmPin = 0 Then SfbCoil.Draw(ptvPos)
    End Sub

    Public Overrides Function IsRouteClear() As Boolean
        Return False
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
    End Sub

    Public Overrides Function GetParameters() As ArrayList
        Return SfbCoil.GetParameters()
    End Function

    Public Overrides Sub Init()
        If usmPin = 0 Then SfbCoil.Init()
    End Sub
End Class
