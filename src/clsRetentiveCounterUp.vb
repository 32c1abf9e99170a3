Imports System.ComponentModel
''' <summary>
''' Retentive up counter. The count rises by one on each rising edge of T up to the preset, Q is set
''' once the count reaches the preset, and R clears the count and Q.
''' </summary>
<Serializable()> _
Public Class clsRetentiveCounterUp
    Inherits clsCoil

#Region "Data Members"
    ''' <summary>
    ''' These flags are shared by every instance of this class. Only the first CV and SV addresses
    ''' assigned after Init are stored in ulgCVArr and ulgSVArr.
    ''' </summary>
    Shared blnmSVFlag As Boolean = False   'Semaphore for the SV
    Shared blnmCVFlag As Boolean = False   'Semaphore for the CV
    'SV & CV
    '----------
    Dim ousmSV As New clsVar(1US)               'PRESET Value
    Dim ousmCV As New clsVar(1US)               'COUNTER Value

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The constructor for the clsRetentiveCounterUp class
    ''' </summary>
    ''' <param name="ovGrid">The grid refernce to which the class belongs</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ovGrid As clsGrid)
        'Set the parameters for the retentive counter
        MyBase.New(ovGrid)
        'Set the block type
        '------------------------
        btmBlockType = BlockType.RETUPCOUNTER
        'Set the Block name and type name
        '-----------------------------------
        MyBase.strpName = ResrcF.GetString("C04")
        strmTypeName = ResrcF.GetString("Retentive Up Counter")
        blnmIsContactRequiredInLadder = False
        'Set the Counter as retentive
        '-------------------------------
        MyBase.blnmIsRetentive = True
        'Set the Input Pins
        '---------------------
        lmPinName.Add(ResrcF.GetString("T"))
        ' Evaluate reads lmIp(0) as the rising-edge count input and lmIp(1) as the level reset
        ' input, so the pin lists must keep this order.
        lmPinName.Add(ResrcF.GetString("R"))
        usmNumOfIps = CType(lmPinName.Count, UShort)
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(1, False))
        lmIp.Add(New clsPin(0, True))
        'Set the Output Pin
        '---------------------
        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = CType(lmOpPinName.Count, UShort)
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())
        'Set the Params Defaults
        'Initialize counter Preset and current count values
        '---------------------------------------------------
        ousmSV.opValue.sdmVal = 1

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
            'Check PV not equal to nil
            If usvVal = 0 Then
                ' Zero is ignored and the old preset kept. The count is not adjusted, so a preset
                ' at or below the current count sets Q on the next evaluation and stops further
                ' counting.
                Exit Property
            End If
            'Set the SV value
            ousmSV.sdmVal = usvVal
        End Set
        Get
            'Get the SV value
            Return CType(ousmSV.sdmVal, UShort)

        End Get
    End Property

    ''' <summary>
    ''' This function returns current count of counter.
    ''' </summary>
    ''' <value>ushort value : CV of the UP Counter</value>
    ''' <remarks></remarks>
    <Category("Counter Parameter"), _
    Description("The Value Of The Current Count Of Counter"), _
    Browsable(True), _
    DisplayName("Current Count")> _
    Public ReadOnly Property CurrentValue() As UShort
        Get
            'Return the CV Value
            Return CType(ousmCV.sdmVal, UShort)
        End Get
    End Property

    ''' <summary>
    ''' The default Indexer for the Retentive Up Counter
    ''' </summary>
    ''' <param name="btmSetVal"></param>
    ''' <value>List of Bytes</value>
    ''' <returns>List of Bytes</returns>
    ''' <remarks></remarks>
    Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            'Create Template : Always create template. It will automatically decide if memory 
            'alloc is required or not
            If btmSetVal = enmFileType.TopologyVarFileType Then
                'Save the SV Value for creating file
                ConvertDataToBytes(lmData, ousmSV)
            Else
                ' Selector 1 gives the preset bytes. Any other value gives the header byte, block
                ' type and index, and the setter reads type and index in that order.
                ConvertDataToBytes(lmData, CType(96, Byte))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
            End If
            'Return the List
            Return lmData

        End Get
        Set(ByVal value As List(Of Byte))
            'Parse the incoming byte list 
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
            Else
                ' Unlike the down counter, loading the preset leaves the current count untouched.
                ConvertBytesToData(value, ousmSV)
            End If

        End Set
    End Property
#End Region

#Region "Overriden Functions"

    ''' <summary>
    ''' This function returns the Help ID for this Block
    ''' </summary>
    ''' <returns>String </returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            'Return the help file name
            Return "Retentiveupcounter.html"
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
    ''' Initalise the retentive up counter preset counter.
    ''' </summary>
    ''' <remarks></remarks>

    Public Overrides Sub InitWatchColl()
        'Add SV to the collection
        ousmSV.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("Preset Count"), 1, _
                                              btmBlockType, CType(MyBase.uspIndex, Byte))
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
    ''' <param name="usrAddr"> the address to be assigned </param>
    ''' <param name="ucvValType"></param>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

        ' Every instance still gets its own CV address below; only the first one after Init goes
        ' into ulgCVArr.
        If ucvValType = ValueType.CounterValue Then
            'Assign the CV Addres to the Array
            '-------------------------------
            If blnmCVFlag = False Then
                ulgCVArr(FindSFB_CvIndex(btmBlockType)) = usrAddr
                'the CV address
                blnmCVFlag = True
            End If
            'Assign the CV address 
            '-------------------------------
            ousmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(7, 0, ousmCV.usmAddr))

        ElseIf ucvValType = ValueType.PresetValue Then
            'FIrst Assign the SV
            If blnmSVFlag = False Then
                ulgSVArr(FindSFB_SvIndex(btmBlockType)) = usrAddr
                'the SV address
                blnmSVFlag = True
            End If
            'Assign the SV Address     
            ousmSV.AssignVarAddr(usrAddr, ucvValType, Nothing)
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
        '----------------------
        'Preset Value
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("Pr") & " " & PresetValue))
        'Current Vaalue
        If (omGrid.blnRunOrEditMode) Then
            ' The preset is always shown, but the current count only when blnRunOrEditMode is
            ' True.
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
        ' value pairs.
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
        Dim ovColor As New clsBit    'Color of the Coil

        'Get the value of current color
        ovColor.opValue = omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue

        'Check the reset input
        If oIf(lmIp(1).omLevelTrg.opValue) Then
            'Reset the Current Value
            ousmCV.opValue = New clsVar(7, 0)
            'Set hte output pin as Information is Lost
            lmOp(0).opValue = omFalse
        End If
        ' Counting happens only on a T rising edge while R is off, and it stops at the preset, so
        ' the count can neither pass it nor wrap. If this nesting changes, the oIf, oElse and
        ' oEndIf calls must change with the VB If blocks.
        If oElse() Then
            ''Chekc the input Trigger
            If oIf(lmIp(0).omPosEdgeTrg(0).opValue) Then
                'check if Current Value is less than Preset
                If oIf(ousmCV < ousmSV) Then
                    'Increment the Current Value
                    ousmCV.opValue += 1
                End If
                oEndIf()
            End If
            oEndIf()
        End If
        oEndIf()

        'If the current count is at max then Set the output pin to True
        If oIf(ousmCV >= ousmSV) Then
            ' In this method only R clears Q. Once the count reaches the preset, Q stays true
            ' until reset, even if the preset is later raised above the count. Example: with
            ' preset 3, Q is set on the third edge.
            lmOp(0).opValue = omTrue
        End If
        oEndIf()

        omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = ovColor.opValue

    End Sub

#End Region
End Class
