''' <summary>
''' Models a ladder block whose single output is the logical Not of its input pin's level, except at
''' X = 0, where the output is forced false. It has no type byte, so lpData stores only the marker,
''' block type and index, Draw has no diagonal stroke, and the help page is fixed. GetParameters and
''' strpDescription show the index padded to three digits.
''' </summary>
<Serializable()> Public Class clsNotContact : Inherits clsCoil

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)                                  'Do not write any code above this line
        btmBlockType = 62                                   'Block Type
        strpName = ResrcF.GetString("NOT")
        strmTypeName = ResrcF.GetString("Not contact block")

        blnmIsContactRequiredInLadder = False
        blnmIsContactAllowedInSelection = False

        'collecting the build parameters 
        usmNumOfIps = 1
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))

        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())
    End Sub

#Region "Properties"
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, CByte(AscW("`")))
                ConvertDataToBytes(lmData, btmBlockType)
                ' No type field here: the record is marker, block type, index, one field shorter
                ' than in the typed blocks, and the setter reads block type then index.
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

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "NotContact.html"
        End Get
    End Property
    ''' <summary>
    ''' Full form appends the type name in brackets, e.g. index 4 gives the name, 004, then the
    ''' bracketed type name.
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
    ''' Empty overrides that skip MyBase, so nothing is checked, watched, linked or reconfigured
    ''' here.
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
    ''' Empty: no address slots are claimed and usrAddr returns unchanged.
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
            ' In run mode the true pen needs both the output and blnmSim set; any other
            ' combination draws with the false pen.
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
        If blnShowBackImage Then
            omGrid.DrawString(omGrid.omEditBrush, strName & "???", ptvPos + New Size(19, 9))
        Else
            ' Index is padded with no dot, e.g. index 3 shows the name then 003.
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
        ' At X = 0 the input is ignored and the output is omFalse; elsewhere it is Not of the
        ' input level, so a true level gives a false output.
        If ptvPos.X = 0 Then
            lmOp(0).opValue = omFalse
        Else
            lmOp(0).opValue = Not (lmIp.Item(0).omLevelTrg.opValue)
        End If

    End Sub
End Class
