''' <summary>
''' The editor's simulation, scanning the ladder through the grid's own scan and the blocks'
''' Evaluate.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class SimulationTests

    ''' <summary>
    ''' The editor under test, rebuilt before each test; every helper places blocks and runs scans
    ''' through it.
    ''' </summary>
    Private frmmEditor As frmDrawLadder
    ''' <summary>
    ''' The editor's own ladder grid, which block constructors take and which the tests index by
    ''' cell position.
    ''' </summary>
    Private omGrid As clsGrid

    <SetUp()>
    Public Sub NewEditor()
        ' A new editor for each test keeps blocks, counter values and scan history from carrying
        ' over into the next test.
        frmmEditor = New frmDrawLadder
        omGrid = frmmEditor.omLadderData
    End Sub

    <TearDown()>
    Public Sub StopSimulation()
        ' NUnit runs teardown even after a failed assertion, so each test ends with the editor
        ' back in edit mode.
        frmmEditor.StopScan()
    End Sub

    ''' <summary>
    ''' Places an input contact at the start of a row; it reads the device input of its index.
    ''' </summary>
    Private Function PlaceInput(ByVal ilvRow As Integer) As clsCell
        frmmEditor.PlaceBlock(New clsInput(omGrid), New Point(0, ilvRow))
        ' Returns the contact's opSfbType cell, not the contact, because that cell's blnpOutput is
        ' what ScanWith sets to drive the row.
        Return CType(omGrid(New Point(0, ilvRow)), clsInput).opSfbType
    End Function

    ''' <summary>
    ''' Generic so the caller gets the placed block back with its concrete type and can set
    ''' thresholds or read values without a cast.
    ''' </summary>
    Private Function Place(Of T As clsCoil)(ByVal ovBlock As T, ByVal ilvRow As Integer) As T
        frmmEditor.PlaceBlock(ovBlock, New Point(0, ilvRow))
        Return ovBlock
    End Function

    ''' <summary>
    ''' Sets the input and runs one scan.
    ''' </summary>
    Private Sub ScanWith(ByVal blnvLevel As Boolean, ByVal ParamArray ovInputs() As clsCell)
        ' Every cell passed in gets the same level before the one scan, so several rows can change
        ' within a single scan.
        For Each ovInput As clsCell In ovInputs
            ovInput.blnpOutput = blnvLevel
        Next
        frmmEditor.SingleScan()
    End Sub

    <Test()>
    Public Sub InputContactDrivesCoilOnAndOffAndStopReturnsToEditMode()
        PlaceInput(0)
        Dim ovCoil As clsOutput = Place(New clsOutput(omGrid, clsOutput.enmOutputType.STATE_CHANGE_COIL), 0)
        ' The first scan switches the editor into simulation, and with no input set the coil stays
        ' off.
        frmmEditor.SingleScan()
        Assert.That(omGrid.blnRunOrEditMode And blnmSim And frmmEditor.mnuDbgStopScan.Enabled, [Is].True)
        Assert.That(ovCoil.blnpOutput, [Is].False)
        ' A click during simulation flips the input, and the coil only follows it on the next
        ' scan.
        frmmEditor.ClickCell(New Point(10, 10))
        frmmEditor.SingleScan()
        Assert.That(ovCoil.blnpOutput, [Is].True)
        frmmEditor.ClickCell(New Point(10, 10))
        frmmEditor.SingleScan()
        Assert.That(ovCoil.blnpOutput, [Is].False)
        frmmEditor.StopScan()
        ' After stopping, run mode, blnmSim and the stop menu item must all be off, so one Or of
        ' the three must be False.
        Assert.That(omGrid.blnRunOrEditMode Or blnmSim Or frmmEditor.mnuDbgStopScan.Enabled, [Is].False)
    End Sub

    <Test()>
    Public Sub UpDownCounterCountsRisingEdgesSwitchesAtThresholdsAndResets()
        Dim ovCount As clsCell = PlaceInput(0)
        Dim ovReset As clsCell = PlaceInput(1)
        Dim ovCounter As clsCounterUpDown = Place(New clsCounterUpDown(omGrid), 0)
        ' With UpThreshold 3, the output should turn true exactly when the third rising edge is
        ' counted.
        ovCounter.UpThreshold = 3
        ovCounter.DownThreshold = 0
        ' Assigning 0 leaves the threshold reading 1, so the setter rejects zero.
        Assert.That(ovCounter.DownThreshold, [Is].EqualTo(1), "a zero threshold is ignored")
        For ilPulse As Integer = 1 To 3
            ' Each pulse is a rising scan, a held scan, then a falling scan, and only the first of
            ' these should count: three pulses give 3, not 6.
            ScanWith(True, ovCount)
            Assert.That(ovCounter.blnpOutput, [Is].EqualTo(ilPulse = 3), "output at pulse " & ilPulse)
            ScanWith(True, ovCount)
            ScanWith(False, ovCount)
        Next
        Assert.That(ovCounter.CurrentValue, [Is].EqualTo(3))
        ' A single scan with reset high clears both the value and the output.
        ScanWith(True, ovReset)
        Assert.That(ovCounter.CurrentValue, [Is].EqualTo(0))
        Assert.That(ovCounter.blnpOutput, [Is].False)
        ' ovReset is still high from the previous scan, since ScanWith only touches the cells
        ' passed to it, so this count edge is ignored.
        ScanWith(True, ovCount)
        Assert.That(ovCounter.CurrentValue, [Is].EqualTo(0), "no count while reset")
    End Sub

    <Test()>
    Public Sub EdgeAndFirstScanContactsGiveOneScanPulses()
        ' Both inputs are driven together, so the rising and falling contacts see the same
        ' sequence of levels.
        Dim ovInputs() As clsCell = {PlaceInput(0), PlaceInput(1)}
        Dim ovPosEdge As clsPosEdgContact = New clsPosEdgContact(omGrid, 0)
        ' Column 1 puts each edge contact right after the input in its row, so it watches that
        ' input's level.
        frmmEditor.PlaceBlock(ovPosEdge, New Point(1, 0))
        Dim ovNegEdge As clsNegEdgContact = New clsNegEdgContact(omGrid, 0)
        frmmEditor.PlaceBlock(ovNegEdge, New Point(1, 1))
        Dim ovFirstScan As clsFirstScanContact = New clsFirstScanContact(omGrid, 0)
        ' The first-scan contact sits alone at the start of row 2, with no input before it.
        frmmEditor.PlaceBlock(ovFirstScan, New Point(0, 2))

        ' On the first scan the inputs are low, so neither edge fires while the first-scan contact
        ' is high.
        ScanWith(False, ovInputs)
        Assert.That(ovFirstScan.blnpOutput, [Is].True, "first scan")
        Assert.That(ovPosEdge.blnpOutput Or ovNegEdge.blnpOutput, [Is].False)
        ScanWith(True, ovInputs)
        Assert.That(ovPosEdge.blnpOutput, [Is].True, "rising edge")
        Assert.That(ovFirstScan.blnpOutput, [Is].False, "later scans")
        ' A level held for a second scan gives no pulse, so the edge contact must compare with the
        ' previous scan's level.
        ScanWith(True, ovInputs)
        Assert.That(ovPosEdge.blnpOutput, [Is].False, "level held")
        ScanWith(False, ovInputs)
        Assert.That(ovNegEdge.blnpOutput, [Is].True, "falling edge")
        ' A second low scan ends the falling pulse: it lasts exactly one scan.
        ScanWith(False, ovInputs)
        Assert.That(ovNegEdge.blnpOutput, [Is].False)
    End Sub

    <Test()>
    Public Sub BistableCoilResetWinsOverSet()
        Dim ovSet As clsCell = PlaceInput(0)
        Dim ovReset As clsCell = PlaceInput(1)
        Dim ovCoil As clsOutput = Place(New clsOutput(omGrid, clsOutput.enmOutputType.BISTABLE_SET_RESET_COIL), 0)
        ' Set high latches the coil, and dropping set on the next scan leaves the coil on.
        ScanWith(True, ovSet)
        Assert.That(ovCoil.blnpOutput, [Is].True, "set")
        ScanWith(False, ovSet)
        Assert.That(ovCoil.blnpOutput, [Is].True, "held")
        ' With set and reset both high in the same scan, the coil ends off.
        ScanWith(True, ovSet, ovReset)
        Assert.That(ovCoil.blnpOutput, [Is].False, "reset with set high")
    End Sub

    <Test()>
    Public Sub RetentiveCountersStopAtPresetAndReloadOrReset()
        ' The up counter uses rows 0 and 1 and the down counter rows 2 and 3; each array holds one
        ' input per counter, so both counters get the same pulses.
        Dim ovCount() As clsCell = {PlaceInput(0), PlaceInput(2)}
        Dim ovClear() As clsCell = {PlaceInput(1), PlaceInput(3)}
        Dim ovUp As clsRetentiveCounterUp = Place(New clsRetentiveCounterUp(omGrid), 0)
        Dim ovDown As clsRetentiveCounterDown = Place(New clsRetentiveCounterDown(omGrid), 2)
        ovUp.PresetValue = 2
        ovDown.PresetValue = 2
        ' A clear pulse before counting resets the up counter and loads the down counter with its
        ' preset of 2.
        ScanWith(True, ovClear)
        ScanWith(False, ovClear)
        Assert.That(ovDown.CurrentValue, [Is].EqualTo(2), "load sets the preset")
        ' Three pulses against a preset of 2: up goes 1, 2, 2 and down goes 2→1, 0, 0, so the
        ' third pulse tests both limits.
        For ilPulse As Integer = 1 To 3
            ScanWith(True, ovCount)
            ScanWith(False, ovCount)
        Next
        Assert.That(ovUp.CurrentValue, [Is].EqualTo(2), "up stops at the preset")
        Assert.That(ovUp.blnpOutput, [Is].True)
        Assert.That(ovDown.CurrentValue, [Is].EqualTo(0), "down stops at 0")
        Assert.That(ovDown.blnpOutput, [Is].True)
        ' The same clear inputs reset the up counter to 0 and reload the down counter to 2 in one
        ' scan.
        ScanWith(True, ovClear)
        Assert.That(ovUp.CurrentValue, [Is].EqualTo(0), "reset")
        Assert.That(ovUp.blnpOutput, [Is].False)
        Assert.That(ovDown.CurrentValue, [Is].EqualTo(2), "reload")
        Assert.Throws(Of InvalidOperationException)(Sub() oElse(), "every condition the scans opened is closed")
    End Sub

    <Test()>
    Public Sub ProportionalBlockGivesTheErrorTimesTheGainTheUserSetPlusBias()
        Dim ovInput As clsCell = PlaceInput(0)
        Dim ovBlock As clsProportional = Place(New clsProportional(omGrid), 0)
        ovBlock.Gain = 2.5
        ovBlock.SetPoint = 500
        ovBlock.Bias = 100
        ' The error is SetPoint minus CurrentValue, 500 - 450 = 50; times the gain, 50 × 2.5 =
        ' 125; plus the bias of 100 gives 225.
        ovBlock.CurrentValue.sdmVal = 450
        ScanWith(True, ovInput)
        Assert.That(ovBlock.PIDOutput.sdmVal, [Is].EqualTo(50 * 2.5 + 100))
    End Sub

    <Test()>
    Public Sub SubtractionWritesItsResultAndClearsQOnOverflow()
        Dim ovTrigger As clsCell = PlaceInput(0)
        Dim ovSub As clsArithmeticSub = Place(New clsArithmeticSub(omGrid), 0)
        ' Both sources and the destination use the BYTE type looked up through clsArithmeticAdd,
        ' with values 7 and 5 and an unset destination.
        Dim ovSrc1 As New clsVar(clsArithmeticAdd.GetTypeData("BYTE"), 7)
        ovSrc1.btmSourceType = enmItemType.Addr
        Dim ovSrc2 As New clsVar(clsArithmeticAdd.GetTypeData("BYTE"), 5)
        ovSrc2.btmSourceType = enmItemType.C
        ovSub.opSrc1Add = ovSrc1
        ovSub.opSrc2Add = ovSrc2
        ovSub.opDstAdd = New clsVar(clsArithmeticAdd.GetTypeData("BYTE"))
        ScanWith(True, ovTrigger)
        ' 7 - 5 = 2 fits the type, so Q is true.
        Assert.That(ovSub.opDstAdd.sdmVal, [Is].EqualTo(2))
        Assert.That(ovSub.blnpOutput, [Is].True)
        ovSrc2.sdmVal = 9
        ScanWith(True, ovTrigger)
        ' 7 - 9 = -2 is still written to the destination, but Q goes false, which the test treats
        ' as overflow for BYTE.
        Assert.That(ovSub.opDstAdd.sdmVal, [Is].EqualTo(-2))
        Assert.That(ovSub.blnpOutput, [Is].False, "overflow")
        ScanWith(False, ovTrigger)
        ' With the trigger low, Q stays false.
        Assert.That(ovSub.blnpOutput, [Is].False, "trigger off")
    End Sub

End Class
