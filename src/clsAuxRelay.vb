''' <summary>
''' Models an auxiliary relay coil block on a ladder grid. Its kind is 0, 1 or 2 and is set by the
''' type byte given to the second constructor. That kind decides the block subtype, the input pins,
''' the drawn symbol, the help page and how Evaluate drives the single output bit. Evaluate reads
''' the input pins' trigger values and writes lmOp.Item(0) through oIf/oElse/oEndIf calls, which
''' must stay paired. Draw then reads that bit to colour the symbol in run mode. lpData writes the
''' block type byte 96, then the subtype, then the index, and reads the subtype and index back in
''' that same order.
''' </summary>
<Serializable()> Public Class clsAuxRelay
    Inherits clsCoil

    ''' <summary>
    ''' Sets only subtype 7 and the names. It leaves btmType at its default and creates no input
    ''' pins or output bits, so Evaluate returns at once while lmIp is Nothing.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        btmBlockType = 7
        strName = ResrcF.GetString("M")
        strmTypeName = ResrcF.GetString("Auxiliary Relay")
        blnmIsOpCoil = True
        blnmIsContactRequiredInLadder = False
    End Sub
    Public Enum enmAuxRelayType As Byte
        AUX_STATE_CHANGE_COIL = 0
        AUX_LEVEL_CHANGE_COIL = 1
        AUX_BISTABLE_SET_RESET_COIL = 2
    End Enum

    ''' <summary>
    ''' Type 0 gives subtype 7 with one pin, type 1 gives subtype 8 with one pin, and type 2 gives
    ''' subtype 9 with S and R pins. Any other value keeps the base subtype and creates no inputs
    ''' but still gets an output bit.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid, ByVal ucvType As Byte)
        MyBase.New(ovGrid)
        btmType = ucvType
        strName = ResrcF.GetString("M")
        strmTypeName = ResrcF.GetString("Auxiliary Relay")
        blnmIsOpCoil = True
        blnmIsContactRequiredInLadder = False
        If btmType = 0 Then

            btmBlockType = 7
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))

        End If
        If btmType = 1 Then

            btmBlockType = 8
            usmNumOfIps = 1
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(1, False))
        End If

        If btmType = 2 Then
            btmBlockType = 9
            lmPinName.Add(ResrcF.GetString("S"))  'S Pin
            lmPinName.Add(ResrcF.GetString("R"))  'R Pin
            ' The count is 2 only if lmPinName was empty before the two adds above.
            usmNumOfIps = lmPinName.Count
            lmIp = New List(Of clsPin)
            lmIp.Add(New clsPin(0, False))
            lmIp.Add(New clsPin(0, False))
        End If

        ' Each kind gets exactly one output bit, which Draw and Evaluate reach as lmOp.Item(0).
        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
    End Sub

    ''' <summary>
    ''' For example, if strpName is M and uspIndex is 5, the short form is M5 and the full form is
    ''' M5 followed by the type name in brackets.
    ''' </summary>
    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription Then
                Return strpName & uspIndex & "(" & strmTypeName & ")"
            Else
                Return strpName & uspIndex
            End If
        End Get
    End Property
    Private Enum enmAuxBiStableSetResetCoilIp As Byte
        SET_IP = 0
        RESET_IP = 1
    End Enum

    Private Enum enmAuxStateChangeCoilIp As Byte
        TRG = 0
    End Enum
    Private Enum enmAuxLevelChangeCoilIp As Byte
        TRG = 0
    End Enum

    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = False) As List(Of Byte)
        Get
            ' The getter appends to the existing lmData rather than a new list. For the topology
            ' variable file type it adds nothing and returns lmData unchanged.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                'BLOCK TYPE
                ConvertDataToBytes(lmData, CByte(96))
                'BLOCK SUBTYPE
                ConvertDataToBytes(lmData, btmBlockType)
                'INDEX
                ConvertDataToBytes(lmData, uspIndex)


            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            ' Reads the subtype and then the index, matching the getter's order after its leading
            ' type byte. The setter itself reads no type byte first.
            If btmSetVal <> enmFileType.TopologyVarFileType Then

                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, uspIndex)
            End If
        End Set
    End Property


    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            ' Each kind has its own help page. An unknown kind returns an empty string.
            If btmType = 0 Then
                Return "AuxiStateChangeCoil.html"
            ElseIf btmType = 1 Then
                Return "AuxiLevelChangeCoil.html"
            ElseIf btmType = 2 Then
                Return "AuxiSetResetCoil.html"
            Else
                Return ""
            End If
        End Get
    End Property


    ''' <summary>
    ''' This override and the three below have empty bodies, so the block does nothing for these
    ''' calls.
    ''' </summary>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)
    End Sub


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
        Dim ovOpAssigne As System.Drawing.Pen
        If blnShowBackImage Then
            ovOpAssigne = omGrid.omBackImagePen
        Else
            ovOpAssigne = omGrid.omEditPen
        End If

        'Set the pen according to the logic......
        If omGrid.blnRunOrEditMode Then
            If lmOp.Item(0).opValue.blnmOp And blnmSim Then
                ovOpAssigne = omGrid.omSimulationTruePen
            Else
                ovOpAssigne = omGrid.omSimulationFalsePen
            End If
        End If
        If blnShowBackImage Then
            'Setting the Variable
            omGrid.DrawString(omGrid.omEditBrush, strName & ResrcF.GetString("LocalVarErrString"), ptvPos + New Point(19, 9))
        Else
            omGrid.DrawString(omGrid.omEditBrush, strName & usmIndex, ptvPos + New Point(19, 9))
        End If
        ' Kind 2 is drawn as a box with S and R pin names. The other kinds are drawn as a line
        ' plus two arcs forming the coil, then a small step mark that differs between kind 0 and
        ' kind 1.
        If btmType = 2 Then
            omGrid.DrawBlock(ptvPos, ovOpAssigne, lmPinName, lmOpPinName, Me)
        Else
            'Draw the Coil Symbol
            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(0, 30), ptvPos + New System.Drawing.Point(36, 30))
            omGrid.DrawArc(ovOpAssigne, ptvPos + New System.Drawing.Point(36, 22), 24, 15, 300, 120)
            omGrid.DrawArc(ovOpAssigne, ptvPos + New System.Drawing.Point(36, 22), 24, 15, 120, 120)
        End If

        If btmType = 0 Then

            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(44, 30), ptvPos + New System.Drawing.Point(46, 30))
            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(46, 27), ptvPos + New System.Drawing.Point(46, 33))


            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(46, 27), ptvPos + New System.Drawing.Point(50, 27))
            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(46, 33), ptvPos + New System.Drawing.Point(50, 33))
        ElseIf btmType = 1 Then

            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(46, 30), ptvPos + New System.Drawing.Point(48, 30))
            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(48, 27), ptvPos + New System.Drawing.Point(48, 33))

            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(48, 27), ptvPos + New System.Drawing.Point(52, 27))
            omGrid.DrawLine(ovOpAssigne, ptvPos + New System.Drawing.Point(43, 33), ptvPos + New System.Drawing.Point(48, 33))

        End If


        'If comments are set as visible
        If omGrid.blnmShowComments Then
            omGrid.DrawString(omGrid.omEditBrush, Comments, ptvPos + New Point(3, 42))
        End If


    End Sub
    Public Overrides Function GetParameters() As ArrayList
        Dim ovVarList As New ArrayList
        ovVarList.Add(strmTypeName)
        ovVarList.Add(ResrcF.GetString("M") & usmIndex)
        Return ovVarList
    End Function

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UInt16, ByVal ucvValType As Byte)
    End Sub

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        'If No input connected
        If lmIp Is Nothing Then
            Return
        End If

        ' Kind 0 copies the input level to the output on every evaluation.
        If Me.btmType = 0 Then
            Me.lmOp.Item(0).opValue = Me.lmIp.Item(0).omLevelTrg.opValue
        End If

        ' Kind 1 inverts the output on each positive edge of the input. For example, a low output
        ' goes high on one edge and low again on the next.
        If Me.btmType = 1 Then
            If oIf(Me.lmIp.Item(0).omPosEdgeTrg.Item(0).opValue) Then
                Me.lmOp.Item(0).opValue = Not (Me.lmOp.Item(0).opValue)
            End If
            oEndIf()
        End If
        If Me.btmType = 2 Then
            ' Reset (input 1) is tested first, and set (input 0) only inside the oElse branch,
            ' so reset wins when both are high. Each oIf must keep its matching oEndIf.
            If oIf(Me.lmIp.Item(1).omLevelTrg.opValue) Then
                Me.lmOp.Item(0).opValue = omFalse
            End If
            If oElse() Then
                If oIf(Me.lmIp.Item(0).omLevelTrg.opValue) Then
                    Me.lmOp.Item(0).opValue = omTrue
                End If
                oEndIf()
            End If
            oEndIf()
        End If
    End Sub
End Class
