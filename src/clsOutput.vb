''' <summary>
''' Models an output coil placed on the ladder grid, in one of the kinds listed in enmOutputType.
''' The typed constructor derives the block type number, input pins and S/R labels from the kind,
''' and both constructors create three output bits. Draw picks a pen, switching to simulation pens
''' in run mode from the output bits, then draws the label, body and marks. Evaluate sets output bit
''' 1 from the inputs for the three basic kinds. CheckForErrors bounds the index against the
''' system's output counts, and lpData writes and reads the block's bytes.
''' </summary>
<Serializable()> Public Class clsOutput
    Inherits clsCoil


#Region "Type and Constant Declarations"

    'Type of the outputs. Note:- State change and Level change must be together and in sequence
    'as in BLK_TYPE_STATE_CHG_COIL and BLK_TYPE_LEVEL_CHG_COIL (set those definitions in such a manner
    'that only the state change block is made and there is a define to configure it to be the level
    'change Block. Do the same for other blocks.)
    Public Enum enmOutputType As Byte
        ''' <summary>
        ''' Values run 0 to 17 in order, and other members test them by range: the IMM_ kinds are 6
        ''' to 8 and the DUMMY_ kinds 9 to 11, which Draw checks as literals. Reordering shifts
        ''' these ranges and the btmType byte that lpData stores.
        ''' </summary>
        STATE_CHANGE_COIL = 0
        LEVEL_CHANGE_COIL
        BISTABLE_SET_RESET_COIL
        IMIDIATE_COIL
        DUMMY_COIL
        BLANK_COIL
        IMM_STATE_CHANGE_COIL
        IMM_LEVEL_CHANGE_COIL
        IMM_BISTABLE_SET_RESET_COIL
        DUMMY_STATE_CHANGE_COIL
        DUMMY_LEVEL_CHANGE_COIL
        DUMMY_BISTABLE_SET_RESET
        TIMED_STATE_CHANGE_COIL
        TIMED_LEVEL_CHANGE_COIL
        TIMED_BISTABLE_SET_RESET_COIL
        INT_TOGGLE_COIL
        INT_BISTABLE_SET_RESET_COIL
        TM_INT_BISTABLE_RESET_PIN
    End Enum

    Private Enum enmStateChangeCoilIp As Byte
        TRG
    End Enum

    Private Enum enmLevelChangeCoilIp As Byte
        TRG
    End Enum

    ''' <summary>
    ''' SET_IP is 0 and RESET_IP is 1, matching the order in which the constructor adds the S and R
    ''' labels and their pins.
    ''' </summary>
    Public Enum enmBiStableSetResetCoilIp As Byte
        SET_IP
        RESET_IP
    End Enum

#End Region

#Region "Data Members"

    Private DEFAULT_DUMMY_COIL_INDEX As UInt16 = 65535

#End Region

#Region "Constructors & Initializers"

    ''' <summary>
    ''' Builds a blank coil with block type 6 and no input pins or labels; the three output bits are
    ''' still made because Draw reads lmOp(0) in run mode.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid)

        MyBase.New(ovGrid)
        btmType = enmOutputType.BLANK_COIL
        btmBlockType = 6
        strName = ResrcF.GetString("Q")
        strmTypeName = ResrcF.GetString("Output")
        blnmIsContactRequiredInLadder = False
        blnmIsOpCoil = True

        usmNoOfOps = 3
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
        lmOp.Add(New clsBit)
        lmOp.Add(New clsBit)

    End Sub

    ''' <summary>
    ''' The Ifs below cover disjoint families, so at most one runs; IMIDIATE_COIL, DUMMY_COIL,
    ''' BLANK_COIL and TM_INT_BISTABLE_RESET_PIN match none and keep btmBlockType, usmNumOfIps and
    ''' lmIp as the base constructor left them.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid, ByVal ucvType As Byte)

        MyBase.New(ovGrid)

        btmType = ucvType
        strName = ResrcF.GetString("Q")
        strmTypeName = ResrcF.GetString("Output")
        blnmIsContactRequiredInLadder = False
        blnmIsOpCoil = True

        If (btmType = enmOutputType.STATE_CHANGE_COIL Or btmType = enmOutputType.TIMED_STATE_CHANGE_COIL _
            Or btmType = enmOutputType.INT_TOGGLE_COIL) Then
            btmBlockType = 1
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(enmStateChangeCoilIp.TRG, False))
        End If


        If (btmType = enmOutputType.LEVEL_CHANGE_COIL Or btmType = enmOutputType.TIMED_LEVEL_CHANGE_COIL) Then
            btmBlockType = 2
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            ' Level-change kinds pass 1 as the first clsPin argument where state-change kinds pass
            ' 0, here and in the immediate and dummy variants below.
            lmIp.Add(New clsPin(1, False))
        End If

        If (btmType = enmOutputType.BISTABLE_SET_RESET_COIL Or btmType = enmOutputType.TIMED_BISTABLE_SET_RESET_COIL _
            Or btmType = enmOutputType.INT_BISTABLE_SET_RESET_COIL) Then
            btmBlockType = 3
            lmPinName.Add(ResrcF.GetString("S"))
            lmPinName.Add(ResrcF.GetString("R"))

            ' The input count is read from lmPinName after S and R are added, so it matches the
            ' labels Draw hands to DrawBlock.
            usmNumOfIps = lmPinName.Count
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
            lmIp.Add(New clsPin(0, False))
        End If

        ' Immediate kinds use block types 35 to 37 and dummy kinds 80 to 82, and are otherwise
        ' built like their plain counterparts.
        If (btmType = enmOutputType.IMM_STATE_CHANGE_COIL) Then
            btmBlockType = 35
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
        End If

        If (btmType = enmOutputType.IMM_LEVEL_CHANGE_COIL) Then
            btmBlockType = 36
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(1, False))
        End If

        If (btmType = enmOutputType.IMM_BISTABLE_SET_RESET_COIL) Then
            btmBlockType = 37
            lmPinName.Add(ResrcF.GetString("S"))
            lmPinName.Add(ResrcF.GetString("R"))

            usmNumOfIps = lmPinName.Count
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
            lmIp.Add(New clsPin(0, False))
        End If

        If (btmType = enmOutputType.DUMMY_STATE_CHANGE_COIL) Then
            btmBlockType = 80
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
        End If

        If (btmType = enmOutputType.DUMMY_LEVEL_CHANGE_COIL) Then
            btmBlockType = 81
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(1, False))
        End If

        If (btmType = enmOutputType.DUMMY_BISTABLE_SET_RESET) Then
            btmBlockType = 82
            lmPinName.Add(ResrcF.GetString("S"))
            lmPinName.Add(ResrcF.GetString("R"))

            usmNumOfIps = lmPinName.Count
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
            lmIp.Add(New clsPin(0, False))
        End If

        ' Draw reads lmOp(0) or lmOp(1) and Evaluate writes lmOp(1), so every kind needs at least
        ' two of these bits.
        usmNoOfOps = 3
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
        lmOp.Add(New clsBit)
        lmOp.Add(New clsBit)

    End Sub

#End Region

#Region "Functions and Subroutines"

    ''' <summary>
    ''' With strpName Q, index 4 and type name Output, the full form gives Q4(Output) and the short
    ''' form Q4.
    ''' </summary>
    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If (blnvFullDescription) Then
                Return strpName & CStr(uspIndex) & "(" & strmTypeName & ")"
            End If

            Return strpName & CStr(uspIndex)
        End Get

    End Property

    ''' <summary>
    ''' For TopologyVarFileType both directions skip the block's fields, and the getter returns
    ''' lmData as it stands.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As Generic.List(Of Byte)

        Get
            If (btmSetVal <> enmFileType.TopologyVarFileType) Then
                ' The getter emits the byte 96, then the block type, index and kind, in that
                ' order.
                ConvertDataToBytes(lmData, CByte(96))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
                ConvertDataToBytes(lmData, btmType)
            End If
            Return lmData
        End Get

        Set(ByVal value As Generic.List(Of Byte))
            If (btmSetVal <> enmFileType.TopologyVarFileType) Then
                ' The setter reads no leading 96; it starts at the block type, and btmType is read
                ' only if bytes remain after the index, otherwise the current kind stays.
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
                If (value.Count > 0) Then
                    ConvertBytesToData(value, btmType)
                End If
            End If
        End Set

    End Property

    ''' <summary>
    ''' Timed and internal kinds share the help page of their plain kind; dummy, blank and unlisted
    ''' kinds get an empty string.
    ''' </summary>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            If (btmType = enmOutputType.STATE_CHANGE_COIL Or btmType = enmOutputType.TIMED_STATE_CHANGE_COIL _
                Or btmType = enmOutputType.INT_TOGGLE_COIL) Then
                Return "statechangecoil.html"
            ElseIf (btmType = enmOutputType.LEVEL_CHANGE_COIL _
                Or btmType = enmOutputType.TIMED_LEVEL_CHANGE_COIL) Then
                Return "levelchangecoil.html"
            ElseIf (btmType = enmOutputType.BISTABLE_SET_RESET_COIL Or btmType = enmOutputType.TIMED_BISTABLE_SET_RESET_COIL _
                Or btmType = enmOutputType.INT_BISTABLE_SET_RESET_COIL) Then
                Return "bistablesetresetcoil.html"
            ElseIf (btmType = enmOutputType.IMM_STATE_CHANGE_COIL) Then
                Return "ImmStatechangecoil.html"
            ElseIf (btmType = enmOutputType.IMM_LEVEL_CHANGE_COIL) Then
                Return "ImmLevelchangecoil.html"
            ElseIf (btmType = enmOutputType.IMM_BISTABLE_SET_RESET_COIL) Then
                Return "ImmBistablesetresetcoil.html"
            ElseIf (btmType = enmOutputType.DUMMY_STATE_CHANGE_COIL _
                Or btmType = enmOutputType.DUMMY_LEVEL_CHANGE_COIL _
                Or btmType = enmOutputType.DUMMY_BISTABLE_SET_RESET) Then
                Return ""
            ElseIf (btmType = enmOutputType.BLANK_COIL) Then
                Return ""
            ElseIf (btmType = enmOutputType.DUMMY_STATE_CHANGE_COIL) Then
                Return "DummyStatechangecoil.html"
            ElseIf (btmType = enmOutputType.DUMMY_LEVEL_CHANGE_COIL) Then
                Return "DummyLevelchangecoil.html"
            ElseIf (btmType = enmOutputType.DUMMY_BISTABLE_SET_RESET) Then
                Return "DummyBistablesetresetcoil.html"
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

        ' Immediate kinds (6 to 8) must index an output of the first base module: with 8 outputs,
        ' index 7 passes and 8 raises the error. Each failed check reports once and returns.
        If ((btpType >= enmOutputType.IMM_STATE_CHANGE_COIL) And (btpType < enmOutputType.DUMMY_STATE_CHANGE_COIL)) Then
            If (uspIndex >= ActiveChild().omLadderData.omModuleColl.almBaseColl(0).NumOfOutputs) Then
                'Not present in this system
                mdlErrorsAndWarnings.InvalidHighSpeedSFBError(ptvPos)
                Exit Sub
            End If
        End If

        ' Every kind must also be below the size of coil collection 1, except index 999, which
        ' passes this check.
        If (((uspIndex >= ActiveChild().omLadderData.omCoilColl.almCoilColl(1).count) And uspIndex <> 999)) Then
            'Not present in this system
            mdlErrorsAndWarnings.InvalidHighSpeedSFBError(ptvPos)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' This override and the two below it do nothing for an output coil and, as overrides, keep the
    ''' base versions from running.
    ''' </summary>
    Public Overrides Sub InitWatchColl()

    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

    End Sub

    Public Overrides Sub ReConfigureVariables()

    End Sub

    Public Overrides Sub Init()

        MyBase.Init()
    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As Point)


        Dim ppPaintPen As Pen
        Dim ptbIsTrue As Boolean

        If (blnShowBackImage) Then
            ppPaintPen = omGrid.omBackImagePen
        Else
            ppPaintPen = omGrid.omEditPen
        End If

        'Simulate
        If (omGrid.blnRunOrEditMode) Then

            ' Immediate kinds colour by output bit 1 and all others by bit 0; the bit is ANDed
            ' with blnmSim, so with simulation off the false pen is used.
            If (btpType >= enmOutputType.IMM_STATE_CHANGE_COIL And _
                btpType <= enmOutputType.IMM_BISTABLE_SET_RESET_COIL) Then

                'If Output (coil) is true then use simulation color
                ptbIsTrue = (lmOp(1).opValue.blnmOp And blnmSim)
                If (ptbIsTrue) Then
                    ppPaintPen = omGrid.omSimulationTruePen
                Else
                    ppPaintPen = omGrid.omSimulationFalsePen
                End If

            Else
                'If Output (coil) is true then use simulation color
                ptbIsTrue = (lmOp(0).opValue.blnmOp And blnmSim)
                If (ptbIsTrue) Then
                    ppPaintPen = omGrid.omSimulationTruePen
                Else
                    ppPaintPen = omGrid.omSimulationFalsePen
                End If
            End If

        End If

        ' Background images and the three dummy kinds show the LocalVarErrString resource after
        ' the name in place of the index.
        If (blnShowBackImage) Then
            omGrid.DrawString(omGrid.omEditBrush, strName & ResrcF.GetString("LocalVarErrString"), ptvPos + New Size(19, 9))
        ElseIf (btmType = 9 Or btmType = 10 Or btmType = 11) Then
            omGrid.DrawString(omGrid.omEditBrush, strName & ResrcF.GetString("LocalVarErrString"), ptvPos + New Size(19, 9))
        Else
            omGrid.DrawString(omGrid.omEditBrush, strName & CStr(usmIndex), ptvPos + New Size(19, 9))
        End If

        ' Set/reset kinds draw as a block with pin labels; all others get a 36-pixel lead line at
        ' height 30 and a left arc, plus a right arc only for the state, level and matching dummy
        ' kinds.
        If btmType = enmOutputType.BISTABLE_SET_RESET_COIL _
            Or btmType = enmOutputType.IMM_BISTABLE_SET_RESET_COIL _
            Or btmType = enmOutputType.DUMMY_BISTABLE_SET_RESET Then

            omGrid.DrawBlock(ptvPos, ppPaintPen, lmPinName, lmOpPinName, Me)

        Else
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(0, 30), ptvPos + New Size(36, 30))

            If (btmType = enmOutputType.STATE_CHANGE_COIL _
                Or btmType = enmOutputType.LEVEL_CHANGE_COIL _
                Or btmType = enmOutputType.DUMMY_LEVEL_CHANGE_COIL _
                Or btmType = enmOutputType.DUMMY_STATE_CHANGE_COIL) Then

                omGrid.DrawArc(ppPaintPen, ptvPos + New Size(36, 22), 24, 15, 300, 120)
            End If

            omGrid.DrawArc(ppPaintPen, ptvPos + New Size(36, 22), 24, 15, 120, 120)
        End If


        If (btmType = enmOutputType.IMM_STATE_CHANGE_COIL Or btmType = enmOutputType.IMM_LEVEL_CHANGE_COIL) Then
            omGrid.DrawArc(ppPaintPen, ptvPos + New Size(10, 0) + New Size(36, 22), 24, 15, 300, 120)
            omGrid.DrawString(omGrid.omEditBrush, "I", ptvPos + New Size(54, 24))
        End If

        If (btmType = enmOutputType.IMM_BISTABLE_SET_RESET_COIL) Then
            omGrid.DrawString(omGrid.omEditBrush, "I", ptvPos + New Size(54, 54))
        End If


        ' State-change kinds get a bracket open to the right between x 44 and 50; level-change
        ' kinds get a step, low on the left and high on the right, between x 43 and 52.
        If btmType = enmOutputType.STATE_CHANGE_COIL Or btmType = enmOutputType.IMM_STATE_CHANGE_COIL _
            Or btmType = enmOutputType.DUMMY_STATE_CHANGE_COIL Then

            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(44, 30), ptvPos + New Size(46, 30))
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(46, 27), ptvPos + New Size(46, 33))

            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(46, 27), ptvPos + New Size(50, 27))
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(46, 33), ptvPos + New Size(50, 33))

        ElseIf (btmType = enmOutputType.LEVEL_CHANGE_COIL Or btmType = enmOutputType.IMM_LEVEL_CHANGE_COIL _
            Or btmType = enmOutputType.DUMMY_LEVEL_CHANGE_COIL) Then
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(46, 30), ptvPos + New Size(48, 30))
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(48, 27), ptvPos + New Size(48, 33))

            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(48, 27), ptvPos + New Size(52, 27))
            omGrid.DrawLine(ppPaintPen, ptvPos + New Size(43, 33), ptvPos + New Size(48, 33))
        End If

        If (omGrid.blnmShowComments) Then
            omGrid.DrawString(omGrid.omEditBrush, Comments, ptvPos + New Size(3, 42))
        End If

    End Sub

    ''' <summary>
    ''' Two entries: the type name, then the Q resource followed by usmIndex, such as Q5.
    ''' </summary>
    Public Overrides Function GetParameters() As ArrayList

        GetParameters = New ArrayList

        GetParameters.Add(strmTypeName)
        GetParameters.Add(ResrcF.GetString("Q") & CStr(usmIndex))

    End Function

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UInt16, ByVal ucvValType As Byte)
    End Sub

    ''' <summary>
    ''' Only the plain state-change, level-change and set/reset kinds compute here, each into output
    ''' bit 1; timed, immediate, dummy and other kinds leave the outputs unchanged.
    ''' </summary>
    Public Overrides Sub Evaluate(ByVal ptvPos As Point)

        'Defensive
        If (lmIp Is Nothing) Then
            Exit Sub
        End If

        Select Case (btmType)
            Case enmOutputType.STATE_CHANGE_COIL 'Biased Level change SFB

                ' Bit 1 copies the trigger input's level on every call.
                lmOp(1).opValue = lmIp(enmStateChangeCoilIp.TRG).omLevelTrg.opValue

            Case enmOutputType.LEVEL_CHANGE_COIL 'Transition Change SFB

                ' Bit 1 flips on each rising edge of the trigger: false becomes true at the first
                ' edge and false again at the second; oIf and oEndIf stay paired.
                If (oIf(lmIp(enmLevelChangeCoilIp.TRG).omPosEdgeTrg(0).opValue)) Then

                    lmOp(1).opValue = Not (lmOp(1).opValue)
                End If
                oEndIf()

            Case enmOutputType.BISTABLE_SET_RESET_COIL

                ' Reset is tested first and set only inside the oElse branch, so reset takes
                ' priority: with S and R both high bit 1 ends false, with only S high it ends
                ' true, and with neither it is unchanged.
                If (oIf(lmIp(enmBiStableSetResetCoilIp.RESET_IP).omLevelTrg.opValue)) Then

                    lmOp(1).opValue = omFalse

                End If

                If (oElse()) Then

                    If (oIf(lmIp(enmBiStableSetResetCoilIp.SET_IP).omLevelTrg.opValue)) Then

                        lmOp(1).opValue = omTrue
                    End If

                    oEndIf()
                End If

                oEndIf()


        End Select




    End Sub

#End Region

End Class
