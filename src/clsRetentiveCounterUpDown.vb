Imports System.ComponentModel
''' <summary>
''' Retentive up/down counter. Each rising edge of T counts up, or down while D is held, R clears
''' the count and status, and Q follows a status kept between the two thresholds.
''' </summary>
<Serializable()> _
Public Class clsRetentiveCounterUpDown
    Inherits clsCoil
#Region "Data Members"
    ''' <summary>
    ''' These flags are shared by every instance of this class, one pair per counter type.
    ''' </summary>
    Shared blnmSVFlag As Boolean = False   'Semaphore for the SV
    Shared blnmCVFlag As Boolean = False   'Semaphore for the CV

    ' UpDown Counter Parameters
    '--------------------------
    Dim ousmUpThreshold As New clsVar(1US)         '' Up Limit (Preset Value)
    Dim ousmDnThreshold As New clsVar(1US)    ' Down Limit (Preset Value)

    ' UpDown Counter Operands
    '------------------------
    Dim omOpStatus As New clsVar(UShort.MinValue)    ' Output Status
    ''' <summary>
    ''' This status holds the output state between evaluations. Q is rebuilt from it on every
    ''' evaluation, which is what makes the hysteresis work.
    ''' </summary>
    Dim ousmCV As New clsVar(1US)    ' Current Value
#End Region

#Region "Constructor"

    ''' <summary>
    ''' The constructor for the clsRetentiveCounterUpDown class
    ''' </summary>
    ''' <param name="ovGrid">The grid refernce to which the class belongs</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ovGrid As clsGrid)
        'Set the parameters for the retentive up down counter
        MyBase.New(ovGrid)
        'Set the block type
        '------------------
        btmBlockType = BlockType.RETUPDOWNCOUNTER
        'Set the Block name and type name
        '-----------------------------------------
        MyBase.strpName = ResrcF.GetString("C06")
        strmTypeName = ResrcF.GetString("Retentive Up Down Counter")
        blnmIsContactRequiredInLadder = False
        'Set the Conter as retentive
        '------------------------------
        MyBase.blnmIsRetentive = True
        'Set the Input Pins
        '------------------------
        lmPinName.Add(ResrcF.GetString("T"))
        lmPinName.Add(ResrcF.GetString("R"))
        ' Evaluate reads lmIp(0) as the rising-edge count input, lmIp(1) as the level reset and
        ' lmIp(2) as the level down input, so the pin lists must keep this order.
        lmPinName.Add(ResrcF.GetString("D"))
        usmNumOfIps = CType(lmPinName.Count, UShort)
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(1, False))
        lmIp.Add(New clsPin(0, True))
        lmIp.Add(New clsPin(0, True))
        'Set the Output Pin
        '----------------------
        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = CType(lmOpPinName.Count, UShort)
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())
        'Set the Params Defaults
        'Initialize UpDown Counter Preset and current count values
        '----------------------------------------------------------
        ousmUpThreshold.opValue.sdmVal = 1
        ousmDnThreshold.opValue.sdmVal = 1

    End Sub
#End Region

#Region "Properties"


    ''' <summary>
    ''' This function returns UP Threshold of counter.
    ''' </summary>
    ''' <value>ushort value </value>
    ''' <remarks></remarks>
   <Browsable(True), _
   Category("Counter Parameter"), _
   Description("The Value Of The UP Threshold Of UP/DOWN Counter"), _
   DisplayName("UP Threshold")> _
    Public Property UpThreshold() As UShort
        Set(ByVal usvVal As UShort)
            'Check PV not equal to nil
            If usvVal = 0 Then
                ' Zero is ignored and the old value kept. No order between the two thresholds is
                ' enforced here; Evaluate handles either order.
                Exit Property
            End If
            'Set the CounterUp Threshold
            '----------------------------
            ousmUpThreshold.sdmVal = usvVal
        End Set
        Get
            Return CType(ousmUpThreshold.sdmVal, UShort)
        End Get
    End Property


    ''' <summary>
    ''' This function returns DOWN Threshold of counter.
    ''' </summary>
    ''' <value>ushort value </value>
    ''' <remarks></remarks>
    <Category("Counter Parameter"), _
    Browsable(True), Description("The Value Of DOWN Threshold Of UP/DOWN Counter"), _
    DisplayName("DOWN Threshold")> _
    Public Property DownThreshold() As UShort
        Set(ByVal usvVal As UShort)
            'Check PV not equal to nil
            If usvVal = 0 Then
                ' The same rule as UpThreshold applies: zero is ignored.
                Exit Property
            End If
            'Set the counter Down Threshold
            '------------------------------
            ousmDnThreshold.sdmVal = usvVal
        End Set
        Get
            Return CType(ousmDnThreshold.sdmVal, UShort)
        End Get
    End Property

    ''' <summary>
    ''' This function returns current count of counter.
    ''' </summary>
    ''' <value>ushort value </value>
    ''' <remarks></remarks>
    <Description("The Value Of The Current Count Of UP/DOWN Counter"), _
    DisplayName("Current Count"), _
    Category("Counter Parameter"), _
    Browsable(True)> _
    Public ReadOnly Property CurrentValue() As UShort
        Get
            'Return the Current Count
            'CV
            Return CType(ousmCV.sdmVal, UShort)

        End Get
    End Property

    ''' <summary>
    ''' The default Indexer for Retentive Up Down Counter
    ''' </summary>
    ''' <param name="btmSetVal"></param>
    ''' <value>List of Bytes</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            'Create Template : Always create template. It will automatically decide if memory 
            'alloc is required or not
            If btmSetVal = enmFileType.TopologyVarFileType Then
                'Save Up/Down Threshold Values
                '-------------------------------
                ConvertDataToBytes(lmData, ousmUpThreshold)
                ' The Up threshold is written before the Down threshold, and the setter reads them
                ' in the same order.
                ConvertDataToBytes(lmData, ousmDnThreshold)
            Else
                ''set block and index
                '----------------------
                ConvertDataToBytes(lmData, CType(96, Byte))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            'Return Prepared Data
            Return lmData

        End Get
        Set(ByVal value As List(Of Byte))
            'Parse the incoming byte list 
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ''Read block and index
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
            Else
                ConvertBytesToData(value, ousmUpThreshold)
                ' Loading the thresholds leaves the current count untouched.
                ConvertBytesToData(value, ousmDnThreshold)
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
            Return "Retentiveupdowncounter.html"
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
    ''' Initalise the counter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitWatchColl()
        'Add SV to the collection
        ousmUpThreshold.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("UP Threshold"), 1, _
                                              btmBlockType, CType(MyBase.uspIndex, Byte))
        ' All three watch entries carry the same block type and index, so they map to this
        ' instance.
        ousmDnThreshold.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("DOWN Threshold"), 1, _
                                                      btmBlockType, CType(MyBase.uspIndex, Byte))


        'Add Current Count to the collection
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
    ''' Assigns the memory address to CV and SV data members
    ''' </summary>
    ''' <param name="usrAddr">the address to be assigned</param>
    ''' <param name="ucvValType">the data type of the address passed</param>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

        ' Only the first CV and SV addresses after Init are stored in the shared arrays. Both
        ' thresholds take the preset path, and omOpStatus gets an address only for OpOperand.
        ' NOT_ALLOCATED assigns nothing but is still logged.
        If ucvValType = ValueType.CounterValue Then
            'Assign the CV
            '--------------
            'Check to see if the CV has been already assigned
            If blnmCVFlag = False Then
                'Initialize the array
                '---------------------
                ulgCVArr(FindSFB_CvIndex(btmBlockType)) = usrAddr
                'Set the flag
                blnmCVFlag = True
            End If
            'Assign the CV address 
            ousmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(7, 0, ousmCV.usmAddr))

        ElseIf ucvValType = ValueType.PresetValue Then
            'Assign the SV 
            '--------------
            'Check to see if the SV has been already assigned
            If blnmSVFlag = False Then
                'Initialize the array
                '---------------------
                ulgSVArr(FindSFB_SvIndex(btmBlockType)) = usrAddr
                'Set the flag
                blnmSVFlag = True
            End If
            'Assing the UP and DOWN Threshold Values
            '------------------------------------------
            ousmUpThreshold.AssignVarAddr(usrAddr, ucvValType, Nothing)
            'Assign the address
            '-----------------
            ousmDnThreshold.AssignVarAddr(usrAddr, ucvValType, Nothing)
        ElseIf ucvValType = ValueType.OpOperand Then
            'Assign the Current Status Value
            '------------------------------------------------------
            omOpStatus.AssignVarAddr(usrAddr, ucvValType, Nothing)
        ElseIf ucvValType = ValueType.NOT_ALLOCATED Then

        End If


        'Logs
        '----
        CheckUsedUnusedSFB(CType(uspIndex, Byte), SetOffsetValue(btmBlockType))
    End Sub

    ''' <summary>
    ''' Draws the coil
    ''' </summary>
    ''' <param name="ptvPos">The position to draw at</param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As Point)

        'Add the parameters
        '-------------------------
        'Up Threshold
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("CuTh") & " " & UpThreshold))
        'Down Threshold
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("CdTh") & " " & DownThreshold))
        'Current Value
        If (omGrid.blnRunOrEditMode) Then
            ' The current count uses the "Cu" label whichever way it counts, and it is shown only
            ' when blnRunOrEditMode is True.
            lmDispParams.Add(New clsDispPara(omGrid.omRunBrush, ResrcF.GetString("Cu") & " " & CurrentValue))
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
        ' The list holds the type name, the instance name padded to three digits, then label and
        ' value pairs for both thresholds and the count.
        Dim arrlDummy As New ArrayList

        'Add the function's name
        '------------------------
        arrlDummy.Add(Me.strmTypeName)

        'Add the instance name
        '----------------------
        arrlDummy.Add(Me.strpName & "." & Me.usmIndex.ToString.PadLeft(3, "0"c))

        'Add the Block level
        '--------------------
        arrlDummy.Add(ResrcF.GetString("UP Threshold"))
        arrlDummy.Add(Str(Me.UpThreshold))

        'Add the Block level
        '--------------------
        arrlDummy.Add(ResrcF.GetString("DOWN Threshold"))
        arrlDummy.Add(Str(Me.DownThreshold))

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
        Dim ovColor As New clsBit    'Color of the Coil

        ovColor.opValue = omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue

        'Check reset input
        If oIf(lmIp(1).omLevelTrg.opValue) Then
            'Reset the current value
            ousmCV.opValue = New clsVar(7, 0)
            'Reset the current status
            omOpStatus.opValue = New clsVar(6, 0)
        End If
        ' The count and status change only on a T rising edge while R is off. Between edges the
        ' status, and so Q, keeps its last value.
        If oElse() Then
            'Check the input trigger
            If oIf(lmIp(0).omPosEdgeTrg(0).opValue) Then
                'Check Down Input
                If oIf(lmIp(2).omLevelTrg.opValue) Then
                    ''Check current value is at min
                    If oIf(ousmCV.opValue <> New clsVar(7, 0)) Then
                        'Decrement Current count
                        ousmCV.opValue -= 1
                    End If
                    oEndIf()
                End If
                ' With D off the count rises, capped at 65535. With D on it falls, stopping at
                ' zero, so neither direction wraps.
                If oElse() Then
                    'Check if current value is at max
                    If oIf(ousmCV.opValue < New clsVar(7, UInt16.MaxValue)) Then
                        'increment current value
                        ousmCV.opValue += 1
                    End If
                    oEndIf()
                End If
                ' With Up at or above Down, the status has hysteresis: it is set at count >= Up,
                ' cleared below Down, and kept in between. Example: with Up 10 and Down 4,
                ' counting up to 10 sets Q, and Q stays set down to 4 and clears at 3. Equal
                ' thresholds make Q true exactly when count >= threshold.
                oEndIf()
                'If threshold are in proper range
                ''''''''''''''''''''''''''''''''''
                If oIf(ousmUpThreshold.opValue >= ousmDnThreshold.opValue) Then
                    'If current value is greater than SV1
                    If oIf(ousmCV.opValue >= ousmUpThreshold.opValue) Then
                        'Set the status
                        omOpStatus.opValue = New clsVar(6, 1)
                    End If
                    oEndIf()
                    'If current value is less than S0 then reset the output
                    If oIf(ousmCV.opValue < ousmDnThreshold.opValue) Then
                        'Reset the status
                        omOpStatus.opValue = New clsVar(6, 0)
                    End If
                    oEndIf()
                End If
                ' With Up below Down, the status is cleared first and set only while Up <= count <
                ' Down, so it doesn't depend on the previous state. Example: with Up 4 and Down
                ' 10, Q is true for counts 4 to 9.
                If oElse() Then
                    'Reset the status
                    omOpStatus.opValue = New clsVar(6, 0)
                    'If current value is greater than SV1 and less than SV0 
                    If oIf(ousmCV.opValue >= ousmUpThreshold.opValue) Then
                        ''Checks if Current value is less than SV0 and greater than SV1
                        If oIf(ousmCV.opValue < ousmDnThreshold.opValue) Then
                            'Set the status
                            omOpStatus.opValue = New clsVar(6, 1)
                        End If
                        oEndIf()
                    End If
                    oEndIf()
                End If
                oEndIf()
            End If
            oEndIf()
        End If
        ' Q is derived from the status on every evaluation. While R is on, the cleared status
        ' turns Q off.
        oEndIf()


        'If the output status is true
        If oIf(omOpStatus.opValue = New clsVar(6, 0)) Then
            lmOp(0).opValue = omFalse
        End If
        If oElse() Then
            lmOp(0).opValue = omTrue
        End If
        oEndIf()

        omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = ovColor.opValue
    End Sub

#End Region
End Class
