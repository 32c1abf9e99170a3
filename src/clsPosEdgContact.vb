' Implements a ladder positive-edge block with one input pin and one output bit, in a type 0 form
' and a type 1 form whose output is inverted. Init seeds a private edge bit by type, AssignVarAddr
' gives that bit a memory address, and Evaluate combines it with the input to set the output, so
' Init has to run before evaluation. Draw renders the contact from the output state, and lpData
' reads and writes the block's header fields.
Imports System.Drawing
<Serializable()> _
Public Class clsPosEdgContact
    Inherits clsCoil
    ''' <summary>
    ''' Edge memory bit: Init seeds it, Evaluate copies it into the output and then overwrites it,
    ''' and AssignVarAddr places it in bit memory.
    ''' </summary>
    Dim oblnmPosEdge As New clsBit

    ''' <summary>
    ''' btvType chooses the form: Init, Evaluate and the help ID treat 0 as plain and any other
    ''' value as inverted, but Draw adds the slash only for 1.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid, ByVal btvType As Byte)
        MyBase.New(ovGrid)
        btmBlockType = 60
        btmType = btvType

        strpName = ResrcF.GetString("P")
        strmTypeName = ResrcF.GetString("Positive edge block")

        blnmIsContactRequiredInLadder = False
        blnmIsContactAllowedInSelection = False

        'Inputs
        usmNumOfIps = 1
        lmIp = New List(Of clsPin)
        Dim bnm As New clsPin(1, False)
        lmIp.Add(bnm)

        'Outputs
        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        Dim oblnmOp As New clsBit
        lmOp.Add(oblnmOp)

    End Sub

    ''' <summary>
    ''' Get appends the coil marker 96, then block type, type and index, to lmData. Set reads block
    ''' type, type and index back in that same order. For the topology variable file type, neither
    ''' side touches these fields.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            '---Section common from clsBlock. ----------------
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, CByte(96))    'Coil block
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, btpType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            '---Section common from clsBlock. ----------------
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
                Return "PosEdgeNo.html"
            Else
                Return "PosEdgeNc.html"
            End If
        End Get
    End Property  'Help files are named without spaces

    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription Then
                ' The index is padded to three digits, so index 7 gives the name followed by 007.
                ' The full form adds the type name in parentheses.
                Return strpName & uspIndex.ToString.PadLeft(3, CChar("0")) & "(" & strmTypeName & ")"
            Else
                Return strpName & uspIndex.ToString.PadLeft(3, CChar("0"))
            End If
        End Get
    End Property

#Region "Evaluation"

    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

    End Sub

    Public Overrides Sub InitWatchColl()

    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

    End Sub

    Public Overrides Sub ReConfigureVariables()

    End Sub

    ''' <summary>
    ''' Type 0 starts with the edge bit set, so its first column 0 pass outputs true. Type 1 starts
    ''' with it cleared, so its first pass outputs false.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()
        If btpType = 0 Then
            oblnmPosEdge.blnmOp = True
        Else
            oblnmPosEdge.blnmOp = False
        End If
    End Sub

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UInt16, ByVal ucvValType As Byte)
        If ucvValType = 0 Then  'Bit
            ' Only bit allocation (ucvValType 0) claims a slot. The edge bit takes the current
            ' address at bit 0, and the shared counter moves on by one.
            oblnmPosEdge.usmOffset = usrAddr : oblnmPosEdge.usmBitPos = 0

            usrAddr += CType(1, UInt16)
        End If

    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As Point)
        Dim pn As Pen
        If blnShowBackImage Then
            pn = omGrid.omBackImagePen
        Else
            pn = omGrid.omEditPen
        End If

        ' In run or edit mode the simulation pens replace the edit or back-image pen. The true pen
        ' is used only when the output is set and simulation is on.
        If omGrid.blnRunOrEditMode Then
            If lmOp(0).blnmOp And blnmSim Then
                pn = omGrid.omSimulationTruePen
            Else
                pn = omGrid.omSimulationFalsePen
            End If
        End If

        omGrid.DrawLine(pn, ptvPos + New Point(0, 30), ptvPos + New Point(36, 30))
        omGrid.DrawLine(pn, ptvPos + New Point(36, 22), ptvPos + New Point(36, 38))
        omGrid.DrawLine(pn, ptvPos + New Point(59, 22), ptvPos + New Point(59, 38))
        omGrid.DrawLine(pn, ptvPos + New Point(59, 30), ptvPos + New Point(95, 30))
        ' The diagonal stroke between the two contact bars marks type 1.
        If btmType = 1 Then
            omGrid.DrawLine(pn, ptvPos + New Point(42, 34), ptvPos + New Point(53, 26))
        End If

        If blnShowBackImage Then
            omGrid.DrawString(omGrid.omEditBrush, strName & "???", ptvPos + New Point(19, 9))
        Else
            omGrid.DrawString(omGrid.omEditBrush, strName & usmIndex.ToString.PadLeft(3, CChar("0")), ptvPos + New Point(19, 9))
        End If

        If omGrid.blnmShowComments Then
            omGrid.DrawString(omGrid.omEditBrush, Comments, ptvPos + New Point(3, 42))
        End If
    End Sub

    ''' <summary>
    ''' Returns the type name first, then the padded label.
    ''' </summary>
    Public Overrides Function GetParameters() As ArrayList
        Dim lnm As New ArrayList
        lnm.Add(strmTypeName)
        lnm.Add(strpName & usmIndex.ToString.PadLeft(3, CChar("0")))
        Return lnm
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        ' At column 0 the input level is forced true, so the output equals the stored edge bit.
        ' For type 0 under simulation, the first pass outputs true and clears the bit, so every
        ' later pass outputs false. Outside simulation the bit is reset to true on each pass.
        If ptvPos.X = 0 Then
            lmIp(0).omLevelTrg.opValue = omTrue
            If btpType = 0 Then
                lmOp(0).opValue = lmIp(0).omLevelTrg.opValue And (oblnmPosEdge.opValue)
                If blnmSim Then
                    oblnmPosEdge.opValue = omFalse
                Else
                    oblnmPosEdge.opValue = omTrue
                End If
            Else
                ' Type 1 outputs false on the first pass, then true on every later pass.
                lmOp(0).opValue = lmIp(0).omLevelTrg.opValue And (oblnmPosEdge.opValue)
                oblnmPosEdge.opValue = omTrue
            End If
        Else

            ' Away from column 0, the output follows the input's first positive-edge trigger. For
            ' type 0 it is set on an edge and cleared otherwise, and type 1 does the reverse.
            If oIf(lmIp(0).omPosEdgeTrg(0).opValue) Then

                If btpType = 0 Then
                    lmOp(0).opValue = omTrue
                Else
                    lmOp(0).opValue = omFalse
                End If
            End If
            If oElse() Then
                If btpType = 0 Then
                    lmOp(0).opValue = omFalse
                Else
                    lmOp(0).opValue = omTrue
                End If
            End If
            oEndIf()
        End If
    End Sub
#End Region

End Class
