Imports System.ComponentModel
''' <summary>
''' Retentive down counter. The count starts at the preset and drops by one on each rising edge of
''' T, Q is true when the count is zero, and Ld reloads the count from the preset.
''' </summary>
<Serializable()> _
Public Class clsRetentiveCounterDown
    Inherits clsCoil

#Region "Data Members"
    ''' <summary>
    ''' These flags are shared by every instance of this class. Only the first CV and SV addresses
    ''' assigned after Init are stored in ulgCVArr and ulgSVArr.
    ''' </summary>
    Shared blnmCVFlag As Boolean = False   'Semaphore for the CV
    Shared blnmSVFlag As Boolean = False   'Semaphore for the SV
    'SV & CV
    '----------
    Dim ousmSV As New clsVar(1US)               'PRESET Value
    Dim ousmCV As New clsVar(1US)               'COUNTER Value
#End Region

#Region "Constructor"

    ''' <summary>
    ''' The constructor for the clsRetentiveCounterDown class
    ''' </summary>
    ''' <param name="ovGrid">The grid refernce to which the class belongs</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ovGrid As clsGrid)
        'Set the parameters for the retentive down counter
        MyBase.New(ovGrid)
        'Set the block type
        '-----------------------
        btmBlockType = BlockType.RETDOWNCOUNTER
        'Set the Block name and type name
        '----------------------------------
        MyBase.strpName = ResrcF.GetString("C05")
        strmTypeName = ResrcF.GetString("Retentive Down Counter")
        blnmIsContactRequiredInLadder = False
        'Set the Counter as retentive
        '-----------------------------
        MyBase.blnmIsRetentive = True
        'Set the Input Pins
        '-------------------
        lmPinName.Add(ResrcF.GetString("T"))
        ' Evaluate reads lmIp(0) as the rising-edge count input and lmIp(1) as the level load
        ' input, so the pin lists must keep this order.
        lmPinName.Add(ResrcF.GetString("Ld"))
        usmNumOfIps = CType(lmPinName.Count, UShort)
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(1, False))
        lmIp.Add(New clsPin(0, True))
        'Set the Output Pin
        '--------------------
        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = CType(lmOpPinName.Count, UShort)
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())
        'Set the Params Defaults
        '------------------------

        'Initialize counter Preset and current count values
        '---------------------------------------------------
        ousmSV.opValue.sdmVal = 1
        ' The count starts equal to the preset, which PresetValue treats as the untouched state.
        ousmCV.opValue.sdmVal = 1

    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' This function returns preset count of counter. 
    ''' </summary>
    ''' <value>ushort value. Preset Count of Counter</value>
    ''' <remarks></remarks>
    <Description("The Value Of The Preset Count Of Counter"), _
 Category("Counter Parameter"), _
 DisplayName("Preset Count"), _
 Browsable(True)> _
    Public Property PresetValue() As UShort
        Set(ByVal usvVal As UShort)
            'Check if SV equal to nil
            If usvVal = 0 Then
                ' Zero is ignored and the old preset kept, so the preset stays within 1 to 65535.
                Exit Property
            End If
            'Check if Reset Case
            If ousmCV.sdmVal = ousmSV.sdmVal Then
                ' The count follows a new preset only while it still equals the old one, meaning
                ' nothing has been counted since the last load. Example: preset 5, count 5, new
                ' preset 8 gives count 8. Preset 5, count 3, new preset 8 leaves the count at 3.
                ousmCV.sdmVal = usvVal
            End If
            'Assign Value
            ousmSV.sdmVal = usvVal
        End Set
        Get
            'Return Value
            Return CType(ousmSV.sdmVal, UShort)
        End Get
    End Property

    ''' <summary>
    ''' This function returns current count of counter.
    ''' </summary>
    ''' <value>ushort value : CV of the Down Counter</value>
    ''' <remarks></remarks>
    <Browsable(True), _
 Description("The Value Of The Current Count Of Counter"), _
 Category("Counter Parameter"), _
 DisplayName("Current Count")> _
 Public ReadOnly Property CurrentValue() As UShort
        Get
            'Return value as uint16
            Return CType(ousmCV.sdmVal, UShort)
        End Get
    End Property

    ''' <summary>
    ''' The default Indexer for Retentive Down Counter
    ''' </summary>
    ''' <param name="btmSetVal"></param>
    ''' <value>List of Bytes</value>
    ''' <returns> List of Bytes for PRESET</returns>
    ''' <remarks></remarks>
    Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            'Create Template : Always create template. It will automatically decide if memory 
            'alloc is required or not
            If btmSetVal = enmFileType.TopologyVarFileType Then
                ' Selector 1 gives the preset bytes. Any other value gives the header byte, block
                ' type and index, and the setter reads type and index in that order.
                ConvertDataToBytes(lmData, ousmSV)
            Else
                ConvertDataToBytes(lmData, CType(96, Byte))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            'Return Template
            Return lmData

        End Get
        Set(ByVal value As List(Of Byte))
            'Parse the incoming byte list 
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
            Else
                ' Loading the preset also reloads the count, so a loaded counter starts full.
                ConvertBytesToData(value, ousmSV)
                'Set the Current Count to Preset Count as this condition is entered
                'when the coil is created first and on a successful compile. 
                ousmCV.sdmVal = ousmSV.sdmVal
            End If

        End Set
    End Property
#End Region

#Region "Overridden Functions"
    ''' <summary>
    ''' This function returns the Help ID for this Block
    ''' </summary>
    ''' <returns>String </returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            'Return the help file name
            Return "Retentivedowncounter.html"
        End Get
    End Property

    ''' <summary>
    ''' Checks for minor errors/warnings in the input data of this FB
    ''' </summary>
    ''' <param name="ptvPos">The point on the grid of this FB</param>
    ''' <remarks></remarks>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)
    End Sub


    ''' <summary>
    ''' Initalise the retentive down counter preset counter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitWatchColl()
        'Add SV to the collection
        ousmSV.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("Preset Count"), 1, _
                                              btmBlockType, CType(MyBase.uspIndex, Byte))
        ' Both watch entries carry the same block type and index, so they map to this instance.
        ousmCV.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("Current Count"), 1, _
                                           btmBlockType, CType(MyBase.uspIndex, Byte))
    End Sub

    ''' <summary>
    ''' Make or clear all usage of variable ovVar.
    ''' </summary>
    ''' <param name="ovVar">Variable to unassign</param>
    ''' <param name="blnvMake">True:Assign, False:Clear</param>
    ''' <remarks></remarks>
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

    End Sub

    ''' <summary>
    ''' This funciton will ReConfigure the Pins, Parameters or local variables of a SFB
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ReConfigureVariables()

    End Sub

    ''' <summary>
    ''' Init the element
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Init()
        'Call the parents function
        MyBase.Init()
        ' Clearing the shared flags lets the next address pass record this type's first CV and SV
        ' addresses again. This affects every instance.
        blnmSVFlag = False
        blnmCVFlag = False
    End Sub

    ''' <summary>
    ''' Assigns the memory address to data members
    ''' </summary>
    ''' <param name="usrAddr"> the address to be assigned</param>
    ''' <param name="ucvValType"></param>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

        ' Every instance still gets its own CV address below; only the first one after Init goes
        ' into ulgCVArr.
        If ucvValType = ValueType.CounterValue Then
            If blnmCVFlag = False Then
                'Assign the CV Address to Array
                '-------------------------------
                ulgCVArr(FindSFB_CvIndex(btmBlockType)) = usrAddr
                blnmCVFlag = True
            End If
            'Assign the CV 
            '---------------------
            ousmCV.AssignVarAddr(usrAddr, ucvValType, ousmSV)

        ElseIf ucvValType = ValueType.PresetValue Then

            If blnmSVFlag = False Then
                'Assign the SV Address to Array
                '-------------------------------
                ulgSVArr(FindSFB_SvIndex(btmBlockType)) = usrAddr
                blnmSVFlag = True
            End If

            'Assign the SV
            '---------------
            ousmSV.AssignVarAddr(usrAddr, ucvValType, Nothing)
        End If


        'Logs
        '-----
        CheckUsedUnusedSFB(CType(uspIndex, Byte), SetOffsetValue(btmBlockType))
    End Sub

    ''' <summary>
    ''' Draws the coil
    ''' </summary>
    ''' <param name="ptvPos">The position to draw at</param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As Point)

        'Add the parameters
        '-------------------
        'Preset Value
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("Pr") & " " & PresetValue))
        'Current Value
        If (omGrid.blnRunOrEditMode) Then
            ' The preset is always shown, but the current count only when blnRunOrEditMode is
            ' True.
            lmDispParams.Add(New clsDispPara(omGrid.omRunBrush, ResrcF.GetString("Cd") & " " & CurrentValue))
        End If
        'Call the parent's draw function
        MyBase.Draw(ptvPos)
    End Sub

    ''' <summary>
    ''' To send the coil's parameter in an ArrayList
    ''' </summary>
    ''' <returns>ArrayList containing the coil's parameters</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetParameters() As ArrayList
        ' The list holds the type name, the instance name, then label and value pairs. Index 7
        ' gives the instance suffix ".007", and Str puts a leading space before each number, as in
        ' " 5".
        Dim arrlDummy As New ArrayList

        'Add the function's name
        '------------------------
        arrlDummy.Add(Me.strmTypeName)

        'Add the instance name
        '----------------------
        arrlDummy.Add(Me.strpName & "." & Me.usmIndex.ToString.PadLeft(3, "0"c))

        'Add the Block level
        '--------------------
        arrlDummy.Add(ResrcF.GetString("Preset Count"))
        arrlDummy.Add(Str(Me.PresetValue))

        'Add the Block level
        '--------------------
        arrlDummy.Add(ResrcF.GetString("Current Count"))
        arrlDummy.Add(Str(Me.CurrentValue))


        'Return the arraylist
        '--------------------
        Return arrlDummy
    End Function

    ''' <summary>
    ''' This function evaluates the output. States are set in this function.
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Evaluate(ByVal ptvPos As Point)

        ' The overflow flag output is saved here and written back at the end, so evaluating this
        ' block leaves it unchanged.
        Dim ovColor As New clsBit   'Color of the Coil

        ovColor.opValue = omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue

        'Check load input
        If oIf(lmIp(1).omLevelTrg.opValue) Then
            'Reset All preset values
            ousmCV.opValue = ousmSV.opValue
            'Set output pin as information is lost
            lmOp(0).opValue = omFalse
        End If
        ' The Ld branch and the count branch exclude each other, so counting happens only on a T
        ' rising edge while Ld is off. If this nesting changes, the oIf, oElse and oEndIf calls
        ' must change with the VB If blocks.
        If oElse() Then
            ''Check the input enabling
            If oIf(lmIp(0).omPosEdgeTrg(0).opValue) Then
                'Check if output is not set
                If oIf(Not lmOp(0).opValue) Then
                    'Check if count is 0
                    If oIf(ousmCV.opValue <> New clsVar(7, 0)) Then
                        'Decrement current value
                        ousmCV.opValue -= 1
                    End If
                    oEndIf()
                End If
                oEndIf()
            End If
            oEndIf()
        End If
        ' Q is true exactly when the count is zero. Example: with preset 3, edges give 2, 1, 0 and
        ' Q goes true on the third edge. Later edges change nothing until Ld reloads the count.
        oEndIf()

        'if current value equals zero then set output pin to true
        lmOp(0).opValue = (ousmCV.opValue = New clsVar(7, 0))

        omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = ovColor.opValue

    End Sub
#End Region
End Class
