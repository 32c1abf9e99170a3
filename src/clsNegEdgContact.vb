''' <summary>
''' Models a ladder block that sets its single output from the input pin's negative-edge trigger
''' value, with the type byte choosing whether a taken edge gives true or false. Evaluate runs this
''' through an oIf, oElse, oEndIf sequence. lpData serializes the block type, type and index. Draw,
''' GetParameters and strpDescription show the index padded to three digits, with no dot.
''' </summary>
<Serializable()> Public Class clsNegEdgContact : Inherits clsCoil

    Public Sub New(ByVal ovGrid As clsGrid, ByVal btvType As Byte)
        MyBase.New(ovGrid)                                              'Do not write any code above this line
        btmBlockType = 61                                               'Block Type
        btmType = btvType
        strpName = ResrcF.GetString("N")
        strmTypeName = ResrcF.GetString("Negative edge block")

        blnmIsContactRequiredInLadder = False
        blnmIsContactAllowedInSelection = False

        'collecting the build parameters 
        usmNumOfIps = 1
        lmIp = New List(Of clsPin)
        ' This pin is built with 2 as its first argument, unlike the other blocks' pins, and
        ' Evaluate reads its omNegEdgeTrg rather than omLevelTrg.
        lmIp.Add(New clsPin(2, False))

        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())
    End Sub

#Region "Properties"
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' Record written is a backtick marker byte, block type, type and index; the setter
                ' reads back the last three in the same order, and the topology variable file adds
                ' nothing.
                ConvertDataToBytes(lmData, CByte(AscW("`")))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, btpType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, btpType)
                ConvertBytesToData(value, usmIndex)
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            If btpType = 0 Then
                Return "NegEdgeNo.html"
            Else
                Return "NegEdgeNc.html"
            End If
        End Get
    End Property
    ''' <summary>
    ''' Full form adds the type name in brackets, e.g. index 12 gives the name, 012, then the type
    ''' name in parentheses; the short form stops after the padded index.
    ''' </summary>
    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription = True Then
                Return strpName + uspIndex.ToString.PadLeft(3, "0"c) + "(" + strmTypeName + ")"
            Else
                Return strpName + uspIndex.ToString.PadLeft(3, "0"c)
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Empty overrides that skip MyBase, so this block adds no error checks, watches or variable
    ''' links.
    ''' </summary>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)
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

    ''' <summary>
    ''' Empty, so this block claims no address slots and leaves usrAddr unchanged.
    ''' </summary>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)
        Dim ovMainPen As System.Drawing.Pen
        If (blnShowBackImage = True) Then
            ovMainPen = omGrid.omBackImagePen
        Else
            ovMainPen = omGrid.omEditPen
        End If
        If (omGrid.blnRunOrEditMode = True) Then
            If (lmOp(0).blnmOp And blnmSim) = True Then
                ovMainPen = omGrid.omSimulationTruePen
            Else
                ovMainPen = omGrid.omSimulationFalsePen
            End If
        End If
        omGrid.DrawLine(ovMainPen, ptvPos + New Size(0, 30), ptvPos + New Size(36, 30))
        omGrid.DrawLine(ovMainPen, ptvPos + New Size(36, 22), ptvPos + New Size(36, 38))
        omGrid.DrawLine(ovMainPen, ptvPos + New Size(59, 22), ptvPos + New Size(59, 38))
        omGrid.DrawLine(ovMainPen, ptvPos + New Size(59, 30), ptvPos + New Size(95, 30))
        If btmType = 1 Then
            omGrid.DrawLine(ovMainPen, ptvPos + New Size(42, 34), ptvPos + New Size(53, 26))
        End If
        If blnShowBackImage Then
            ' No dot before the index here: index 5 shows the name then 005, and the back image
            ' shows ??? after the name.
            omGrid.DrawString(omGrid.omEditBrush, strName & "???", ptvPos + New Size(19, 9))
        Else
            omGrid.DrawString(omGrid.omEditBrush, strName & usmIndex.ToString.PadLeft(3, "0"c), ptvPos + New Size(19, 9))
        End If
        If omGrid.blnmShowComments = True Then
            omGrid.DrawString(omGrid.omEditBrush, Comments, ptvPos + New Size(3, 42))
        End If
    End Sub

    Public Overrides Function GetParameters() As System.Collections.ArrayList
        GetParameters = New System.Collections.ArrayList
        GetParameters.Add(strmTypeName)
        GetParameters.Add(strpName & usmIndex.ToString.PadLeft(3, "0"c))
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)
        ' Type 0 outputs omTrue when oIf accepts the edge value and omFalse in the oElse branch;
        ' other types invert both, so the output is set afresh on every call.
        If (oIf(lmIp.Item(0).omNegEdgeTrg.opValue)) Then
            If btpType = 0 Then
                lmOp(0).opValue = omTrue
            Else
                lmOp(0).opValue = omFalse
            End If
        End If

        If (oElse()) Then
            If btpType = 0 Then
                lmOp(0).opValue = omFalse
            Else
                lmOp(0).opValue = omTrue
            End If
        End If

        ' oEndIf closes the sequence opened by oIf and oElse above; the three calls are made in
        ' this order on each Evaluate.
        oEndIf()
    End Sub
End Class
