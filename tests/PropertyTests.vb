''' <summary>
''' A block's properties as the property window gets them, the type converters' choices, and
''' the menus ShowConfigureWindow enables.
''' </summary>
<TestFixture()>
Public Class PropertyTests
    Inherits EditorTests

    ''' <summary>
    ''' Looks up a property by display name through ICustomTypeDescriptor, as the property grid
    ''' does. It gives Nothing when no property has that name.
    ''' </summary>
    Private Function Descriptor(ByVal ovBlock As clsCell, ByVal strvDisplayName As String) As PropertyDescriptor
        For Each pdProperty As PropertyDescriptor In CType(ovBlock, ICustomTypeDescriptor).GetProperties()
            If pdProperty.DisplayName = strvDisplayName Then Return pdProperty
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Gives a property a text as the property grid does: through its converter, then its
    ''' descriptor.
    ''' </summary>
    Private Sub SetText(ByVal ovBlock As clsCell, ByVal strvDisplayName As String, ByVal strvText As String)
        ' The converter may turn the text into a clsVar rather than a string, so the descriptor
        ' receives the converted value, as it would from the grid.
        Dim pdProperty As PropertyDescriptor = Descriptor(ovBlock, strvDisplayName)
        pdProperty.SetValue(ovBlock, pdProperty.Converter.ConvertFrom(strvText))
    End Sub

    ''' <summary>
    ''' UP Threshold goes through a GlobalizedPropertyDescriptor. The value 5 is kept and 0 is
    ''' ignored, and Current Count is read-only.
    ''' </summary>
    <Test()>
    Public Sub BlockSettersKeepOrRefuseEditsThroughTheGridsDescriptors()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        Dim ovCounter As New clsCounterUpDown(ovGrid)
        Dim pdUpThreshold As PropertyDescriptor = Descriptor(ovCounter, "UP Threshold")
        Assert.That(pdUpThreshold, [Is].InstanceOf(GetType(GlobalizedPropertyDescriptor)))
        pdUpThreshold.SetValue(ovCounter, 5US)
        Assert.That(pdUpThreshold.GetValue(ovCounter), [Is].EqualTo(5US))
        pdUpThreshold.SetValue(ovCounter, 0US)
        Assert.That(ovCounter.UpThreshold, [Is].EqualTo(5US), "zero threshold ignored")
        Assert.That(Descriptor(ovCounter, "Current Count").IsReadOnly, [Is].True)

        Dim ovModulus As New clsArithmeticMod(ovGrid)
        Dim pdSource2 As PropertyDescriptor = Descriptor(ovModulus, "Source 2")
        ' Text given to Source 2 becomes a constant of source type C, so "20" stores 20. The value
        ' "300" is refused and 20 stays, because the block's data type is BYTE.
        Assert.That(pdSource2.Converter, [Is].InstanceOf(GetType(clsAddCollComboSrc2)))
        SetText(ovModulus, "Source 2", "20")
        Assert.That(ovModulus.opSrc2Add.sdmVal, [Is].EqualTo(20))
        Assert.That(ovModulus.opSrc2Add.btmSourceType, [Is].EqualTo(CByte(enmItemType.C)))
        SetText(ovModulus, "Source 2", "300")
        Assert.That(ovModulus.opSrc2Add.sdmVal, [Is].EqualTo(20), "a BYTE block refuses 300")

        ' Maintenance SV is stored as text formatted "0.00" in the current culture. Text that
        ' parses as no number leaves the old value.
        Dim ovHourCounter As New clsHourCounter(ovGrid)
        SetText(ovHourCounter, "Maintenance SV", "12.5")
        SetText(ovHourCounter, "Maintenance SV", "abc")
        Assert.That(ovHourCounter.MnSV, [Is].EqualTo(Format(12.5, "0.00")), "text that is no number is ignored")
        ' The thread culture is switched to German and restored in Finally, so later tests keep
        ' their culture even if the assert fails. The dot entry is refused, and the stored 12.5
        ' now reads with a comma.
        Dim ciCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            SetText(ovHourCounter, "Maintenance SV", "1.5")
            Assert.That(ovHourCounter.MnSV, [Is].EqualTo("12,50"), "a comma culture's entry with a dot is ignored")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciCulture
        End Try
    End Sub

    ''' <summary>
    ''' Address names chosen in the grid resolve to the ladder's own clsVar objects: AI0 is index 0
    ''' of the analog inputs and AO1 is index 1 of the analog outputs. Typed text such as "7"
    ''' becomes a constant.
    ''' </summary>
    <Test()>
    Public Sub ChosenLadderAddressesAreTheLaddersOwnVariablesAndTypedTextAConstant()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        Dim ovSub As New clsArithmeticSub(ovGrid)
        frmmEditor.PlaceBlock(ovSub, New Point(0, 0))
        SetText(ovSub, "Data Type", "WORD")
        SetText(ovSub, "Source 1", "AI0")
        SetText(ovSub, "Source 2", "7")
        SetText(ovSub, "Destination", "AO1")
        Assert.That(ovSub.opSrc1Add, [Is].SameAs(ovGrid.almAnaIpRegCollBuff(0)))
        Assert.That(ovSub.opDstAdd, [Is].SameAs(ovGrid.almAnaOpRegCollBuff(1)))
        Assert.That(ovSub.opSrc2Add.sdmVal, [Is].EqualTo(7))

        ' The counter's current count read by a subtraction, in the compile and the simulation.
        Dim ovCounter As New clsCounterUpDown(ovGrid)
        frmmEditor.PlaceBlock(New clsInput(ovGrid), New Point(0, 4))
        ' An input is placed at rows 4 and 7 before each block. Source 1 names the counter's
        ' current count as the counter's name from ovCounter(False), a dot, and the resource name.
        ' Compile must succeed, leaving one information entry.
        frmmEditor.PlaceBlock(ovCounter, New Point(0, 4))
        Dim ovCountSub As New clsArithmeticSub(ovGrid)
        frmmEditor.PlaceBlock(New clsInput(ovGrid), New Point(0, 7))
        frmmEditor.PlaceBlock(ovCountSub, New Point(0, 7))
        SetText(ovCountSub, "Data Type", "WORD")
        SetText(ovCountSub, "Source 1", ovCounter(False) & "." & ResrcF.GetString("Current Count"))
        SetText(ovCountSub, "Source 2", "1")
        SetText(ovCountSub, "Destination", "AO2")
        Assert.That(frmmEditor.Compile(), [Is].Not.Null)
        Assert.That(Main.My.MyProject.Forms.frmInfoWindow.lmEntries.Single().usmCategory, [Is].EqualTo(CUShort(clsErrorOrWarning.enmCategory.INFORMATION)), "no data type mismatch")
        ' Driving the output of the input at row 4 true then false, with a scan after each change,
        ' gives three rising edges, so the count reaches 3. The input at row 7 stays on, so AO2
        ' gets 3 − 1 = 2.
        Dim ovCount As clsCell = CType(ovGrid(New Point(0, 4)), clsInput).opSfbType
        CType(ovGrid(New Point(0, 7)), clsInput).opSfbType.blnpOutput = True
        For ilEdge As Integer = 1 To 3
            ovCount.blnpOutput = True
            frmmEditor.SingleScan()
            ovCount.blnpOutput = False
            frmmEditor.SingleScan()
        Next
        frmmEditor.StopScan()
        Assert.That(ovGrid.almAnaOpRegCollBuff(2).sdmVal, [Is].EqualTo(2))
    End Sub

    ''' <summary>
    ''' Clicking the last column at row 0 selects the counter's pin. Properties from the context
    ''' menu must show the counter itself, bring the property window to the front (child index 0)
    ''' and leave the editor as the active child.
    ''' </summary>
    <Test()>
    Public Sub PropertiesShowTheSelectedBlockInFrontOfTheEditors()
        Dim frmProperties As frmPropertyWindow = Main.My.MyProject.Forms.frmPropertyWindow
        Main.My.MyProject.Forms.frmMain.ShowToolWindow(frmProperties, False)
        Dim ovCounter As New clsCounterUpDown(frmmEditor.omLadderData)
        frmmEditor.PlaceBlock(ovCounter, New Point(0, 0))
        frmmEditor.ClickCell(New Point((clsGrid.NUM_OF_COLUMNS - 1) * clsGrid.CELL_WIDTH + 5, 5))
        frmmEditor.ctxtmnuProperties.PerformClick()
        Assert.That(frmProperties.Visible, [Is].True)
        Assert.That(frmProperties.pgProperties.SelectedObject, [Is].SameAs(ovCounter))
        Assert.That(frmProperties.Parent.Controls.GetChildIndex(frmProperties), [Is].EqualTo(0), "in front")
        Assert.That(ActiveChild(), [Is].SameAs(frmmEditor))

        ' A coil is placed at row 3 and its cell clicked. After ShowToolWindow is called again,
        ' Show_Property_Window must leave the window visible.
        frmmEditor.PlaceBlock(New clsOutput(frmmEditor.omLadderData, clsOutput.enmOutputType.STATE_CHANGE_COIL), New Point(0, 3))
        frmmEditor.ClickCell(New Point((clsGrid.NUM_OF_COLUMNS - 1) * clsGrid.CELL_WIDTH + 5, 3 * clsGrid.CELL_HEIGHT + 5))
        Main.My.MyProject.Forms.frmMain.ShowToolWindow(frmProperties, False)
        frmmEditor.Show_Property_Window()
        Assert.That(frmProperties.Visible, [Is].True, "F4 on a coil, the pointer on the ladder")
    End Sub

    <Test()>
    Public Sub EveryTypeConverterOffersItsChoices()
        ' GetStandardValues gets no context, so the ladder is not passed in. This first check
        ' makes sure frmmEditor is the active editor, and its counter, placed at row 20, must then
        ' appear in the ladder lists.
        Assert.That(ActiveChild(), [Is].SameAs(frmmEditor))
        Dim ovCounter As New clsCounterUpDown(frmmEditor.omLadderData)
        frmmEditor.PlaceBlock(ovCounter, New Point(0, 20))
        Dim lmConverters As New List(Of StringConverter) From {
            New TimerResolutions, New clsBaudrates, New clsParity, New clsDataBits, New clsStopBits, New clsModbusMode,
            New ClsMbFunctionTypes, New CmpOperSign, New ClsDataTypesCombo, New clsIniContDir, New clsActionOnDone,
            New clsActionOnDir, New clsResFact, New clsDefStateOfOp, New clsHoldAfterMatch, New clsEnable, New ArithOperDataTypes}
        ' Each converter must support standard values and offer at least one, with none null or
        ' empty.
        For Each tcConverter As StringConverter In lmConverters
            Dim strName As String = tcConverter.GetType().Name
            Assert.That(tcConverter.GetStandardValuesSupported(Nothing), [Is].True, strName)
            Assert.That(tcConverter.GetStandardValues(Nothing), [Is].Not.Empty.And.All.Not.Null.And.All.Not.EqualTo(""), strName)
        Next
        ' Each of the three ladder converters lists AO3 and the counter's UP Threshold, named
        ' after the counter. AI0 appears only in the two source lists.
        For Each tcLadderConverter As StringConverter In New StringConverter() {New clsAddCollComboSrc1, New clsAddCollComboSrc2, New clsDestAddTxt}
            Dim lmNames As New List(Of String)
            For Each ovVar As clsVar In tcLadderConverter.GetStandardValues(Nothing)
                lmNames.Add(ovVar.Name)
            Next
            Assert.That(lmNames, Has.Member("AO3"), tcLadderConverter.GetType().Name)
            Assert.That(lmNames.Contains("AI0"), [Is].EqualTo(Not TypeOf tcLadderConverter Is clsDestAddTxt), "analog inputs are sources only")
            Assert.That(lmNames, Has.Member(ovCounter(False) & ".UP Threshold"), tcLadderConverter.GetType().Name)
        Next
        ' The local-variable and immediate-source converters offer nothing for this ladder.
        Assert.That(New clsLocalVarCollCombo().GetStandardValues(Nothing), [Is].Empty)
        Assert.That(New clsImmComboSrc().GetStandardValues(Nothing), [Is].Empty)
    End Sub

    ''' <summary>
    ''' For each case, the three menu items are turned off, the grid's current cell is set, and
    ''' ShowConfigureWindow is called. The items must then all be on for an output's pin and for a
    ''' contact, and all stay off for the pins of a PSW block and a Not contact.
    ''' </summary>
    <Test()>
    Public Sub ShowConfigureWindowEnablesMenusUnlessTheCoilAllowsContactsOrIsANotContact()
        Dim frmEditor As New frmDrawLadder
        Dim ovGrid As clsGrid = frmEditor.omLadderData
        Dim ovCases As New Dictionary(Of clsCell, Boolean) From {
            {New clsCoilPin(ovGrid, New clsOutput(ovGrid, 0), 0), True},
            {New clsCoilPin(ovGrid, New clsPsw(ovGrid, 0), 0), False},
            {New clsCoilPin(ovGrid, New clsNotContact(ovGrid), 0), False},
            {New clsContact(ovGrid, clsContact.enmContactType.NO), True}}
        For Each kvCase As KeyValuePair(Of clsCell, Boolean) In ovCases
            frmEditor.ctxtmnuProperties.Enabled = False
            frmEditor.ctxtmnuToggleContact.Enabled = False
            frmEditor.mnuEditToggleContact.Enabled = False
            ovGrid.omContact = kvCase.Key
            frmEditor.ShowConfigureWindow()
            Assert.That(frmEditor.ctxtmnuProperties.Enabled And frmEditor.ctxtmnuToggleContact.Enabled And frmEditor.mnuEditToggleContact.Enabled, [Is].EqualTo(kvCase.Value))
        Next
    End Sub

End Class
