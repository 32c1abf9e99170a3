''' <summary>
''' The base of every block of the ladder (coils, contacts with a function, counters, math
''' blocks): its input pins, its output bits, the names drawn at its pins and the values it shows.
''' A block with input pins is drawn as a box through clsGrid.DrawBlock.
''' </summary>
<Serializable()> Public MustInherit Class clsCoil
    Inherits clsCell

    Public btmBlockType As Byte
    Protected btmType As Byte
    Protected strName As String = ""
    Protected usmIndex As UShort
    Protected usmSfbNdx As UShort
    Protected strmTypeName As String = ""
    Public usmAddr As UShort
    Public Comments As String = ""
    Protected lmIp As List(Of clsPin)
    Public lmOp As List(Of clsBit)
    Protected lmPinName As New List(Of String)
    Protected lmOpPinName As New List(Of String)
    Protected usmNumOfIps As UShort
    Protected usmNoOfOps As UShort
    ''' <summary>
    ''' Filled by a block's Draw with the values it shows, drawn by clsGrid.DrawBlock and emptied
    ''' after each drawing.
    ''' </summary>
    Protected Friend lmDispParams As New List(Of clsDispPara)
    Protected Friend lmWatchColl As New List(Of clsVar)
    Protected blnmIsContactRequiredInLadder As Boolean
    Public blnmIsContactAllowedInSelection As Boolean
    Protected blnmIsOpCoil As Boolean
    Protected blnmIsAddressTypeCoil As Boolean
    Protected blnmIsRetentive As Boolean
    Protected strmValType As String = ""
    Protected omSrc1 As New clsVar
    Protected omSrc2 As New clsVar
    Protected omDst As New clsVar

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
    End Sub

#Region "Block methods"
    Public MustOverride Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
    Public MustOverride Sub CheckForErrors(ByVal ptvPos As Point)
    Public MustOverride Sub InitWatchColl()
    Public MustOverride Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
    Public MustOverride Sub ReConfigureVariables()
#End Region

    ''' <summary>
    ''' The number of grid rows the block takes: one for each input pin, at least one.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public ReadOnly Property uspNumOfIps() As UShort
        Get
            Return CUShort(Math.Max(1, CInt(usmNumOfIps)))
        End Get
    End Property

    ''' <summary>
    ''' The input pin of the number given.
    ''' </summary>
    Public Function GetPin(ByVal usvPin As UShort) As clsPin
        If lmIp Is Nothing OrElse usvPin >= lmIp.Count Then Return Nothing
        Return lmIp(usvPin)
    End Function

    Public Overrides Property btpType() As Byte
        Get
            Return btmType
        End Get
        Set(ByVal value As Byte)
            btmType = value
        End Set
    End Property

    Public Overrides Property uspIndex() As UShort
        Get
            Return usmIndex
        End Get
        Set(ByVal value As UShort)
            usmIndex = value
        End Set
    End Property

    Public Overrides Property uspSfbIndex() As UShort
        Get
            Return usmSfbNdx
        End Get
        Set(ByVal value As UShort)
            usmSfbNdx = value
        End Set
    End Property

    Public Overrides Property strpName() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    ''' <summary>
    ''' The name and the index padded to three digits, e.g. "C03.007"; the full form adds the
    ''' type name, "C03.007(Up Down Counter)".
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Default Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription Then
                Return strpName & "." & uspIndex.ToString.PadLeft(3, "0"c) & "(" & strmTypeName & ")"
            End If
            Return strpName & "." & uspIndex.ToString.PadLeft(3, "0"c)
        End Get
    End Property

    ''' <summary>
    ''' The block's first output bit.
    ''' </summary>
    Public Overrides Property blnpOutput() As Boolean
        Get
            If lmOp Is Nothing OrElse lmOp.Count = 0 Then Return False
            Return lmOp(0).blnmOp
        End Get
        Set(ByVal value As Boolean)
            If lmOp IsNot Nothing AndAlso lmOp.Count > 0 Then lmOp(0).blnmOp = value
        End Set
    End Property

    Public Overrides Function IsRouteClear() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Clears the output bits and the pins' trigger bits.
    ''' </summary>
    Public Overrides Sub Init()
        If lmOp IsNot Nothing Then
            For Each ovBit As clsBit In lmOp
                ovBit.Init()
            Next
        End If
        If lmIp IsNot Nothing Then
            For Each ovPin As clsPin In lmIp
                ovPin.omLevelTrg.Init()
                ovPin.omNegEdgeTrg.Init()
                ovPin.omPosEdgeTrg(0).Init()
            Next
        End If
    End Sub

    ''' <summary>
    ''' What a block shows of an operand: its name (a constant's value) while editing, its value
    ''' in simulation.
    ''' </summary>
    Protected Function DisplayText(ByVal ovVar As clsVar) As String
        If omGrid.blnRunOrEditMode Then Return CStr(ovVar.sdmVal)
        Return ovVar.ToString()
    End Function

    ''' <summary>
    ''' Draws the block as a box with its pins and the values its own Draw put in lmDispParams.
    ''' </summary>
    Public Overrides Sub Draw(ByVal ptvPos As Point)
        Dim ogdiPen As Pen = omGrid.omEditPen
        If omGrid.blnRunOrEditMode Then
            If blnpOutput And blnmSim Then
                ogdiPen = omGrid.omSimulationTruePen
            Else
                ogdiPen = omGrid.omSimulationFalsePen
            End If
        End If
        omGrid.DrawBlock(ptvPos, ogdiPen, lmPinName, lmOpPinName, Me)
        lmDispParams.Clear()
    End Sub
End Class
