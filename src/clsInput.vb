''' <summary>
''' Models an input contact in a ladder-diagram grid: it draws normally open or normally closed
''' contacts, evaluates their state from the linked special function block, and serializes its block
''' type and index. The constructor gives it one input pin and two output bits. Evaluate reads the
''' first entry of almSfb through opSfbType, inverts it for normally closed contacts, ANDs it with
''' the output of the cell to its left in omGrid.almContact, and writes the result to the first
''' output bit. Draw uses the same opSfbType output to pick the simulation pen, so a block must be
''' assigned before run mode draws or evaluates this contact.
''' </summary>
<Serializable()> Public Class clsInput
    Inherits clsCoil

    ''' <summary>
    ''' Values 0 to 3 are stored in btmType; only NO_CONTACT and NC_CONTACT are handled by Draw,
    ''' Evaluate and the help lookup.
    ''' </summary>
    Public Enum enmInputType As Byte
        NO_CONTACT = 0
        NC_CONTACT
        IMM_NO_CONTACT
        IMM_NC_CONTACT
    End Enum
    Public Enum enmInputInterruptType As Byte
        POSITIVE_EDGE = 0
        NEGATIVE_EDGE
    End Enum
    Public usmChkState As UShort 'Use in interrupt input , whether edge is changed or not
    Public almSfb As New ArrayList
    Public blnmIsImmidiate As Boolean
    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        btmBlockType = 0
        strName = ResrcF.GetString("I")
        strmTypeName = ResrcF.GetString("Input")
        blnmIsContactRequiredInLadder = False
        usmNumOfIps = 1
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))
        usmNoOfOps = 2 ' Pin one is for output and pin second is for special function block. if any
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
        lmOp.Add(New clsBit)
    End Sub
    Default Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription Then
                ' With the full flag the type name follows in brackets, so index 3 gives the name,
                ' then 3, then the type name inside parentheses.
                Return strpName & uspIndex & "(" & strmTypeName & ")"
            Else
                Return strpName & uspIndex
            End If
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> Public Property opSfbType() As clsCell
        Get
            ' Only the first block added is returned, and Nothing when none has been set.
            If almSfb.Count <> 0 Then
                Return CType(almSfb(0), clsCell)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As clsCell)
            ' Setting appends rather than replaces, so after the first assignment the getter keeps
            ' returning the earliest block.
            almSfb.Add(value)
        End Set
    End Property
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' For topology variable files nothing is appended and lmData is returned as it is.
            ' Otherwise a byte of 96, then btmBlockType, then usmIndex are passed in that order to
            ' ConvertDataToBytes with lmData.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                Call ConvertDataToBytes(lmData, CByte(96))
                Call ConvertDataToBytes(lmData, btmBlockType)
                Call ConvertDataToBytes(lmData, usmIndex)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' Reads block type and then index, the same order the getter writes them after its
                ' 96 byte; this setter does not read that byte from value.
                Call ConvertBytesToData(value, btmBlockType)
                Call ConvertBytesToData(value, usmIndex)
            End If
        End Set
    End Property
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            ' Immediate contact types have no help page and get an empty string.
            If btmType = enmInputType.NO_CONTACT Then Return "normallyopenno.html"
            If btmType = enmInputType.NC_CONTACT Then Return "normallyclosenc.html"
            Return ""
        End Get
    End Property
    '******************************************************************************************
    ' Procedure:Draw
    ' Description: It will draw the input contact block
    '******************************************************************************************
    Public Overrides Sub Draw(ByVal ptvPos As Point)
        Dim ogdiPen As Pen = omGrid.omEditPen
        If omGrid.blnRunOrEditMode Then
            ' In run mode the true pen is used only when both the block output and blnmSim are
            ' set; every other case gets the false pen.
            If opSfbType.blnpOutput = True And blnmSim Then
                ogdiPen = omGrid.omSimulationTruePen
            Else
                ogdiPen = omGrid.omSimulationFalsePen
            End If
        End If


        ' Immediate types fall outside this test and draw nothing.
        If btmType = enmInputType.NO_CONTACT Or btmType = enmInputType.NC_CONTACT Then
            'Draw Poitive Cell
            'Long Line Left
            omGrid.DrawLine(ogdiPen, ptvPos + New Point(0, 30), ptvPos + New Point(36, 30))
            'Left Short Line Vertical
            omGrid.DrawLine(ogdiPen, ptvPos + New Point(36, 22), ptvPos + New Point(36, 38))

            'Line
            omGrid.DrawLine(ogdiPen, ptvPos + New Point(59, 22), ptvPos + New Point(59, 38))

            ' Long line Right
            omGrid.DrawLine(ogdiPen, ptvPos + New Point(59, 30), ptvPos + New Point(95, 30))
            ' A normally closed contact adds a diagonal across the gap between the vertical bars
            ' at x 36 and x 59.
            If btmType = enmInputType.NC_CONTACT Then
                'Diagonal Line
                omGrid.DrawLine(ogdiPen, ptvPos + New Point(36, 38), ptvPos + New Point(59, 22))
            End If
            'Draw Text
            omGrid.DrawString(omGrid.omEditBrush, strName & btmType & "." & usmIndex, ptvPos + New Point(0, 10))
        End If

    End Sub
    Public Overrides Function GetParameters() As ArrayList
        GetParameters = New ArrayList
        GetParameters.Add(strmTypeName)
        GetParameters.Add(ResrcF.GetString("I") & usmIndex)
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        Dim blnlState As Boolean
        ' Immediate contact types match neither branch, which leaves blnlState False, so their
        ' output is always False.
        If btmType = enmInputType.NO_CONTACT Then
            blnlState = opSfbType.blnpOutput
        ElseIf btmType = enmInputType.NC_CONTACT Then
            blnlState = Not opSfbType.blnpOutput
        End If
        ' Column 0 sits on the left rail, so the contact state passes straight through. Further
        ' right it is ANDed with the left neighbour's output, which must already hold its current
        ' value.
        If ptvPos.X = 0 Then
            lmOp.Item(0).opValue.blnmOp = blnlState 'It is the first cell of the ladder. this contact always true only Input NC contact .'
        Else
            lmOp.Item(0).opValue.blnmOp = blnlState And CType(omGrid.almContact(ptvPos.Y)(ptvPos.X - 1), clsCell).blnpOutput
        End If
    End Sub
    ''' <summary>
    ''' Inputs take no variable address, so this override and the empty ones after it do nothing.
    ''' </summary>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

    End Sub

    Public Overrides Sub ReConfigureVariables()

    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
    End Sub
    Public Overrides Sub InitWatchColl()

    End Sub
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

    End Sub

    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

    End Sub

End Class
