''' <summary>
''' J3: a block's properties as the property window gets them, the type converters' choices, and
''' the menus ShowConfigureWindow enables.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class PropertyTests

    Private Function Descriptor(ByVal ovBlock As clsCell, ByVal strvDisplayName As String) As PropertyDescriptor
        For Each pdProperty As PropertyDescriptor In CType(ovBlock, ICustomTypeDescriptor).GetProperties()
            If pdProperty.DisplayName = strvDisplayName Then Return pdProperty
        Next
        Return Nothing
    End Function

    <Test()>
    Public Sub BlockSettersKeepOrRefuseEditsThroughTheGridsDescriptors()
        Dim ovGrid As New clsGrid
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
        Assert.That(pdSource2.Converter, [Is].InstanceOf(GetType(clsAddCollComboSrc2)))
        pdSource2.SetValue(ovModulus, "20")
        Assert.That(ovModulus.opSrc2Add.sdmVal, [Is].EqualTo(20))
        Assert.That(ovModulus.opSrc2Add.btmSourceType, [Is].EqualTo(CByte(enmItemType.C)))
        pdSource2.SetValue(ovModulus, "300")
        Assert.That(ovModulus.opSrc2Add.sdmVal, [Is].EqualTo(20), "a BYTE block refuses 300")
    End Sub

    <Test()>
    Public Sub EveryTypeConverterOffersItsChoices()
        Main.My.MyProject.Forms.frmMain.Show()
        Dim frmEditor As frmDrawLadder = Main.My.MyProject.Forms.frmMain.OpenEditor()
        Assert.That(ActiveChild(), [Is].SameAs(frmEditor))
        Dim ovCounter As New clsCounterUpDown(frmEditor.omLadderData)
        frmEditor.PlaceBlock(ovCounter, New Point(0, 20))
        Dim lmConverters As New List(Of StringConverter) From {
            New TimerResolutions, New clsBaudrates, New clsParity, New clsDataBits, New clsStopBits, New clsModbusMode,
            New ClsMbFunctionTypes, New CmpOperSign, New ClsDataTypesCombo, New clsIniContDir, New clsActionOnDone,
            New clsActionOnDir, New clsResFact, New clsDefStateOfOp, New clsHoldAfterMatch, New clsEnable, New ArithOperDataTypes}
        For Each tcConverter As StringConverter In lmConverters
            Dim strName As String = tcConverter.GetType().Name
            Assert.That(tcConverter.GetStandardValuesSupported(Nothing), [Is].True, strName)
            Assert.That(tcConverter.GetStandardValues(Nothing), [Is].Not.Empty.And.All.Not.Null.And.All.Not.EqualTo(""), strName)
        Next
        For Each tcLadderConverter As StringConverter In New StringConverter() {New clsAddCollComboSrc1, New clsAddCollComboSrc2, New clsDestAddTxt}
            Dim lmNames As New List(Of String)
            For Each ovVar As clsVar In tcLadderConverter.GetStandardValues(Nothing)
                lmNames.Add(ovVar.Name)
            Next
            Assert.That(lmNames, Has.Member("AO3"), tcLadderConverter.GetType().Name)
            Assert.That(lmNames.Contains("AI0"), [Is].EqualTo(Not TypeOf tcLadderConverter Is clsDestAddTxt), "analog inputs are sources only")
            Assert.That(lmNames, Has.Member(ovCounter(False) & ".UP Threshold"), tcLadderConverter.GetType().Name)
        Next
        Assert.That(New clsLocalVarCollCombo().GetStandardValues(Nothing), [Is].Empty)
        Assert.That(New clsImmComboSrc().GetStandardValues(Nothing), [Is].Empty)
    End Sub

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
