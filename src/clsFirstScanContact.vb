''' <summary>
''' Models a ladder block whose output is its input pin ANDed with an internal clsBit that Evaluate
''' rewrites after every pass, so the first evaluation after Init can differ from later ones. Init
''' seeds that bit from the type byte, and AssignVarAddr gives it one address slot. lpData
''' serializes the block type, type and index. Draw, GetParameters and the help ID present the
''' block.
''' </summary>
<Serializable()> Public Class clsFirstScanContact : Inherits clsCoil
    ''' <summary>
    ''' Internal state bit: seeded by Init, placed in memory by AssignVarAddr, then read and
    ''' overwritten in each Evaluate call.
    ''' </summary>
    Dim oblnmFirstScan As New clsBit

    Public Sub New(ByVal ovGrid As clsGrid, ByVal btvType As Byte)
        MyBase.New(ovGrid)                                             'Do not write any code above this line
        btmBlockType = 59                                              'Block Type
        btmType = btvType
        strpName = ResrcF.GetString("1ST")
        strmTypeName = ResrcF.GetString("First scan block")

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
                ' Record written is a backtick marker byte, then block type, type and index; for
                ' the topology variable file nothing is added and lmData is returned as it stands.
                ConvertDataToBytes(lmData, CByte(AscW("`")))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, btpType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' No marker byte is read back here, and the field order must stay in step with the
                ' getter.
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, btpType)
                ConvertBytesToData(value, usmIndex)
            End If
        End Set
    End Property
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            If btpType = 0 Then
                Return "FirstScanNo.html"
            Else
                Return "FirstScanNc.html"
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' These overrides have empty bodies and don't call MyBase, so any base-class work for them is
    ''' skipped for this block.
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
        ' Type 0 starts with the bit's blnmOp set; any other type starts with it cleared.
        If btpType = 0 Then
            oblnmFirstScan.blnmOp = True
        Else
            oblnmFirstScan.blnmOp = False
        End If
    End Sub

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
        ' Only value type 0 claims a slot: the bit takes the current address at bit position 0 and
        ' the address advances by one, e.g. usrAddr 10 puts the bit at offset 10 and leaves 11 for
        ' the next block; other value types leave usrAddr unchanged.
        If ucvValType = 0 Then
            oblnmFirstScan.usmOffset = usrAddr
            oblnmFirstScan.usmBitPos = 0
            usrAddr += 1
        End If
    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)
        Dim ovMainPen As System.Drawing.Pen
        ' Back-image or edit pen by default; in run mode this is replaced by the simulation true
        ' pen when output and blnmSim are both set, else by the simulation false pen.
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
            ' Label is the name, a dot and the index padded to three digits, e.g. index 7 shows
            ' .007; the back image shows .??? instead.
            omGrid.DrawString(omGrid.omEditBrush, strName & ".???", ptvPos + New Size(19, 9))
        Else
            omGrid.DrawString(omGrid.omEditBrush, strName & "." & usmIndex.ToString.PadLeft(3, "0"c), ptvPos + New Size(19, 9))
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
        ' At X = 0 the input level is forced to omTrue first, so the output then follows the bit
        ' alone.
        If ptvPos.X = 0 Then
            lmIp.Item(0).omLevelTrg.opValue = omTrue
        End If

        ' Both branches AND the input with the bit's current value and then rewrite the bit for
        ' the next call: type 0 writes omFalse while simulating and omTrue otherwise, other types
        ' write omTrue. If the bit reads false on a type 1 block's first call, that call outputs
        ' false and later calls pass the input through.
        If btpType = 0 Then
            lmOp(0).opValue = lmIp.Item(0).omLevelTrg.opValue And (oblnmFirstScan.opValue)
            If (blnmSim) Then
                oblnmFirstScan.opValue = omFalse
            Else
                oblnmFirstScan.opValue = omTrue
            End If
        Else
            lmOp(0).opValue = lmIp.Item(0).omLevelTrg.opValue And (oblnmFirstScan.opValue)
            oblnmFirstScan.opValue = omTrue
        End If
    End Sub
End Class
