''' <summary>
''' This class handles all the functions related to Normally Open (NO) contact
''' </summary>
<Serializable()> Public Class clsContact : Inherits clsCell

    ''' <summary>
    ''' Members are compared directly with the Byte field btmType, so their positions (NO = 0
    ''' through END_LADDER = 5) are the values that field holds; the marker bytes written by lpData
    ''' are separate literals and do not depend on this order.
    ''' </summary>
    Public Enum enmContactType As Byte
        NO
        NC
        CONNECTION  'Used to display arrow or line based on left element
        IMM_NO
        IMM_NC
        END_LADDER  'Used to display arrow
    End Enum

    ''' <summary>
    ''' Holds the cell this contact reads from; only element 0 is used, through opSfbType, and the
    ''' code here casts it to clsCoil.
    ''' </summary>
    Public almSfb As New System.Collections.ArrayList    'Arraylist of SFB type cell
    Protected btmType As Byte   'Contact Type
    Protected strName As String
    Protected usmIndex As UShort
    Protected strmTypeName As String
    Protected blnmStatus As Boolean    'Simulation status

    ''' <summary>
    ''' Result bit of the contact: Evaluate stores the computed state and the source operand's
    ''' offset and bit position here, Draw colours by it, and blnpOutput reads and writes its
    ''' opValue.
    ''' </summary>
    Public omOp As New clsBit
    Protected usmSfbNdx As UShort    ' Index of the SFB to get linked with this SFB in case of Multipula selection

    Public Sub New(ByVal ovGrid As clsGrid)
        ' btmType is left at 0, so a contact built this way starts as NO.
        MyBase.New(ovGrid)      'Call base class constructor to initialise protected variables
    End Sub

    Public Sub New(ByVal ovGrid As clsGrid, ByVal btvType As Byte)
        MyBase.New(ovGrid)      'Call base class constructor to initialise protected variables
        ' btvType is expected to be one of the enmContactType values.
        btmType = btvType
    End Sub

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

    Public ReadOnly Property strAddress() As String
        Get
            ' Str puts a leading space before a non-negative number, so an address of 5 yields "M
            ' 5" with two spaces; DirectCast fails unless opSfbType holds a clsCoil.
            Return "M " & Str(DirectCast(opSfbType, clsCoil).usmAddr)
        End Get
    End Property

    ''' <summary>
    ''' Reads give the first linked cell, or Nothing when the list is empty; writes clear the list
    ''' first, so after a set it holds exactly the assigned cell.
    ''' </summary>
    Public Property opSfbType() As clsCell
        Get
            If almSfb.Count <> 0 Then
                Return almSfb(0)
            Else
                Return Nothing
            End If

        End Get
        Set(ByVal value As clsCell)
            almSfb.Clear()
            almSfb.Add(value)
        End Set
    End Property

    Public Overrides Property blnpOutput() As Boolean
        Get
            Return omOp.opValue.blnmOp
        End Get
        Set(ByVal value As Boolean)
            omOp.opValue.blnmOp = value
        End Set
    End Property

    ''' <summary>
    ''' Name and index padded to three digits: name "T" with index 7 gives "T.007", or "T.007(" plus
    ''' strmTypeName plus ")" when the full description is asked for.
    ''' </summary>
    Default Public Overloads Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            If blnvFullDescription Then
                Return (strpName & "." & uspIndex.ToString.PadLeft(3, "0"c) & "(" & strmTypeName & ")")
            Else
                Return (strpName & "." & uspIndex.ToString.PadLeft(3, "0"c))
            End If
        End Get
    End Property

    ''' <summary>
    ''' Appends this contact's record to lmData and returns it: a marker byte chosen by type (NO 32,
    ''' NC 48, CONNECTION 64, IMM_NO 208, IMM_NC 224), then the linked coil's block type and
    ''' usmIndex for every type except CONNECTION. END_LADDER adds nothing.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' For the topology variable file type nothing is written, and lmData is returned as it
            ' stands.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                If btmType = enmContactType.NO Then
                    ConvertDataToBytes(lmData, CByte(32))
                    ConvertDataToBytes(lmData, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertDataToBytes(lmData, usmIndex)
                ElseIf btmType = enmContactType.NC Then
                    ConvertDataToBytes(lmData, CByte(48))
                    ConvertDataToBytes(lmData, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertDataToBytes(lmData, usmIndex)
                ElseIf btmType = enmContactType.CONNECTION Then
                    ConvertDataToBytes(lmData, CByte(64))
                ElseIf btmType = enmContactType.IMM_NO Then
                    ConvertDataToBytes(lmData, CByte(208))
                    ConvertDataToBytes(lmData, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertDataToBytes(lmData, usmIndex)
                ElseIf btmType = enmContactType.IMM_NC Then
                    ConvertDataToBytes(lmData, CByte(224))
                    ConvertDataToBytes(lmData, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertDataToBytes(lmData, usmIndex)
                End If
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            ' Mirror of the getter: reads the marker byte, then the same fields in the same order,
            ' and sets btmType from the marker. A marker matching none of the five leaves btmType
            ' and usmIndex unchanged.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                Dim btAppData As Byte
                ConvertBytesToData(value, btAppData)
                If btAppData = 32 Then
                    ' The block type is written into the linked coil, so opSfbType must already
                    ' hold a clsCoil before the data is loaded.
                    ConvertBytesToData(value, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertBytesToData(value, usmIndex)
                    btmType = clsContact.enmContactType.NO
                ElseIf btAppData = 48 Then
                    ConvertBytesToData(value, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertBytesToData(value, usmIndex)
                    btmType = clsContact.enmContactType.NC
                ElseIf btAppData = 64 Then
                    btmType = clsContact.enmContactType.CONNECTION
                ElseIf btAppData = 208 Then
                    ConvertBytesToData(value, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertBytesToData(value, usmIndex)
                    btmType = clsContact.enmContactType.IMM_NO
                ElseIf btAppData = 224 Then
                    ConvertBytesToData(value, DirectCast(opSfbType, clsCoil).btmBlockType)
                    ConvertBytesToData(value, usmIndex)
                    btmType = clsContact.enmContactType.IMM_NC
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Context-help page name per contact type; CONNECTION, END_LADDER and any other value get no
    ''' page name.
    ''' </summary>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            If btmType = enmContactType.NO Then
                Return "normallyopenno.html"
            ElseIf btmType = enmContactType.NC Then
                Return "normallyclosenc.html"
            ElseIf btmType = enmContactType.CONNECTION Then
                Return ""
            ElseIf btmType = enmContactType.IMM_NO Then
                Return "ImmNormallyopenno.html"
            ElseIf btmType = enmContactType.IMM_NC Then
                Return "ImmNormallyclosenc.html"
            End If
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Draws the contact in a cell whose rung line runs at y = 30 from x = 0 to x = 95 relative to
    ''' ptvPos. The pen is picked first from the back-image setting, then overridden in run mode.
    ''' </summary>
    Public Overrides Sub Draw(ByVal ptvPos As Point)
        Dim clrColor As Pen
        If blnShowBackImage = True Then
            clrColor = omGrid.omBackImagePen
        Else
            clrColor = omGrid.omEditPen
        End If

        ' In run mode the colour shows the live state: the true pen only when omOp is set and
        ' simulation is on, otherwise the false pen, whatever the back-image setting.
        If omGrid.blnRunOrEditMode = True Then
            If omOp.blnmOp = True And mdlSim.blnmSim = True Then
                clrColor = omGrid.omSimulationTruePen
            Else
                clrColor = omGrid.omSimulationFalsePen
            End If
        End If

        ' A connection is only the full-width wire; END_LADDER matches no branch below, so nothing
        ' is drawn for it here.
        If btmType = enmContactType.CONNECTION Then
            omGrid.DrawLine(clrColor, ptvPos + New Point(0, 30), ptvPos + New Point(95, 30))
        End If

        If btmType = enmContactType.NO Or btmType = enmContactType.NC Or btmType = enmContactType.IMM_NO Or btmType = enmContactType.IMM_NC Then

            ' Wire to the left plate at x = 36, the two vertical plates at x = 36 and x = 59
            ' spanning y = 22 to 38, then wire on to the right edge.
            omGrid.DrawLine(clrColor, ptvPos + New Point(0, 30), ptvPos + New Point(36, 30))
            omGrid.DrawLine(clrColor, ptvPos + New Point(36, 22), ptvPos + New Point(36, 38))
            omGrid.DrawLine(clrColor, ptvPos + New Point(59, 22), ptvPos + New Point(59, 38))
            omGrid.DrawLine(clrColor, ptvPos + New Point(59, 30), ptvPos + New Point(95, 30))

            ' NC adds a diagonal across the gap, IMM_NO an "I" between the plates, IMM_NC a
            ' shorter diagonal with the "I" beside it.
            If btmType = enmContactType.NC Then
                omGrid.DrawLine(clrColor, ptvPos + New Point(42, 34), ptvPos + New Point(53, 26))
            ElseIf btmType = enmContactType.IMM_NO Then
                omGrid.DrawString(omGrid.omEditBrush, "I", ptvPos + New Point(45, 24))
            ElseIf btmType = enmContactType.IMM_NC Then
                omGrid.DrawLine(clrColor, ptvPos + New Point(42, 34), ptvPos + New Point(48, 26))
                omGrid.DrawString(omGrid.omEditBrush, "I", ptvPos + New Point(50, 24))
            End If

            If blnShowBackImage = False Then
                ' Label above the symbol: I, Q and M show the name and unpadded index (index 5
                ' gives "I5"), CY and OV show the name alone, and any other name uses the padded
                ' form such as "T.005".
                If strName = "I" Or strName = "Q" Or strName = "M" Then
                    omGrid.DrawString(omGrid.omEditBrush, (strName & usmIndex), ptvPos + New Point(19, 9))
                ElseIf strName = "CY" Or strName = "OV" Then
                    omGrid.DrawString(omGrid.omEditBrush, (strName), ptvPos + New Point(19, 9))
                Else
                    omGrid.DrawString(omGrid.omEditBrush, (strName & "." & usmIndex.ToString.PadLeft(3, "0"c)), ptvPos + New Point(19, 9))
                End If
            End If

            ' Comments come from the linked coil and are drawn under the symbol only when the
            ' grid's comment display is on and a coil is linked.
            If omGrid.blnmShowComments = True Then
                If DirectCast(opSfbType, clsCoil) IsNot Nothing Then
                    omGrid.DrawString(omGrid.omEditBrush, DirectCast(opSfbType, clsCoil).Comments, ptvPos + New Point(3, 42))
                End If
            End If
        End If
    End Sub

    Public Overrides Function GetParameters() As System.Collections.ArrayList
        Return Nothing
    End Function

    Public Overrides Function IsRouteClear() As Boolean
        ' Always returns False, since Nothing converts to False for a Boolean.
        Return Nothing
    End Function

    ''' <summary>
    ''' Computes the contact's state from the linked coil's operands: element 0 of lmOp for NO and
    ''' NC, element 1 for the immediate types, with NC and IMM_NC inverting it. The result goes into
    ''' omOp, where cells to the right read it.
    ''' </summary>
    Public Overrides Sub Evaluate(ByVal ptvPos As Point)

        Dim blnOutput As Boolean

        If btmType = enmContactType.NO Then
            blnOutput = DirectCast(opSfbType, clsCoil).lmOp(0).blnmOp

        End If
        If btmType = enmContactType.IMM_NO Then
            blnOutput = DirectCast(opSfbType, clsCoil).lmOp(1).blnmOp
        End If
        If btmType = enmContactType.NC Then
            blnOutput = Not DirectCast(opSfbType, clsCoil).lmOp(0).blnmOp

        End If
        If btmType = enmContactType.IMM_NC Then
            blnOutput = Not DirectCast(opSfbType, clsCoil).lmOp(1).blnmOp
        End If
        If btmType = enmContactType.CONNECTION Then
            ' Column 0 sits on the left rail, so a connection there is always on; elsewhere it
            ' passes on the output of the cell just to its left, which therefore has to be
            ' evaluated first.
            If ptvPos.X = 0 Then
                blnOutput = True
            Else
                blnOutput = omGrid(ptvPos + New Point(-1, 0)).blnpOutput
            End If
        End If

        ' END_LADDER sets none of the branches above, so its state is False.
        omOp.blnmOp = blnOutput

        ' A column-0 connection is skipped and keeps whatever address omOp already held; every
        ' other cell copies offset and bit position from the linked coil, element 1 for immediate
        ' types and element 0 otherwise.
        If Not (ptvPos.X = 0 And btpType = enmContactType.CONNECTION) Then
            If btmType = enmContactType.IMM_NO Or btmType = enmContactType.IMM_NC Then
                omOp.usmOffset = DirectCast(opSfbType, clsCoil).lmOp(1).usmOffset
                omOp.usmBitPos = DirectCast(opSfbType, clsCoil).lmOp(1).usmBitPos
            Else
                omOp.usmOffset = DirectCast(opSfbType, clsCoil).lmOp(0).usmOffset
                omOp.usmBitPos = DirectCast(opSfbType, clsCoil).lmOp(0).usmBitPos
            End If
        End If

    End Sub

    Public Overrides Sub Init()
        ' Resets only the result bit; the linked cell and the contact type stay as they are.
        omOp.Init()
    End Sub

End Class
