''' <summary>
''' Building a ladder in the editor, the blocks' data, paging, and the simulator's
''' condition stack the blocks' Evaluate rests on.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class LadderTests

    ''' <summary>
    ''' Shows the main window and opens a new editor. Nothing here disposes it, so tests that need
    ''' their editor gone dispose it themselves.
    ''' </summary>
    Private Function StartedEditor() As frmDrawLadder
        Main.My.MyProject.Forms.frmMain.Show()
        Return Main.My.MyProject.Forms.frmMain.OpenEditor()
    End Function

    ''' <summary>
    ''' Chooses the tool by its tag in the SFB tools window, then clicks 5 pixels inside the cell's
    ''' top-left corner so the click falls in cell (col,row). It returns whatever the grid holds
    ''' there afterwards, which need not be the chosen block.
    ''' </summary>
    Private Function Place(ByVal frmvEditor As frmDrawLadder, ByVal ilvTag As Integer, ByVal ilvCol As Integer, ByVal ilvRow As Integer) As clsCell
        Main.My.MyProject.Forms.frmSfbToolsWindow.ilmChosenTag = ilvTag
        frmvEditor.ClickCell(New Point(ilvCol * clsGrid.CELL_WIDTH + 5, ilvRow * clsGrid.CELL_HEIGHT + 5))
        Return frmvEditor.omLadderData(New Point(ilvCol, ilvRow))
    End Function

    ''' <summary>
    ''' Counts the non-white pixels in rctv. Right and Bottom are exclusive, so a 24 by 17 rectangle
    ''' reads 408 pixels at most.
    ''' </summary>
    Private Function InkIn(ByVal bmpv As Bitmap, ByVal rctv As Rectangle) As Integer
        Dim ilInk As Integer
        For ilX As Integer = rctv.Left To rctv.Right - 1
            For ilY As Integer = rctv.Top To rctv.Bottom - 1
                If bmpv.GetPixel(ilX, ilY).ToArgb() <> Color.White.ToArgb() Then ilInk += 1
            Next
        Next
        Return ilInk
    End Function

    ''' <summary>
    ''' The first placement, at column 4, leaves a blank there. Instead, three coil pins fill the
    ''' last column in rows 1 to 3, with indices 0 to 2, all belonging to the counter. The contact
    ''' placed afterwards at (0,1) is bound to that counter, and the grid cursor ends on the
    ''' contact's cell.
    ''' </summary>
    <Test()>
    Public Sub PlacedBlocksAreHeldByTheGridAndDrawnThroughItsPrimitives()
        Dim frmEditor As frmDrawLadder = StartedEditor()
        Dim ovCounter As clsCell = Place(frmEditor, 373, 4, 1)
        Dim ovContact As clsCell = Place(frmEditor, 400, 0, 1)
        Dim ovGrid As clsGrid = frmEditor.omLadderData

        Assert.That(ovContact, [Is].InstanceOf(GetType(clsContact)))
        Assert.That(ovCounter, [Is].InstanceOf(GetType(clsBlankSpace)))
        For usvPin As UShort = 0 To 2
            Dim ovPin As clsCoilPin = CType(ovGrid(New Point(clsGrid.NUM_OF_COLUMNS - 1, 1 + usvPin)), clsCoilPin)
            Assert.That(ovPin.SfbCoil, [Is].InstanceOf(GetType(clsCounterUpDown)))
            Assert.That(ovPin.uspIndex, [Is].EqualTo(usvPin))
        Next
        Dim ovCounterBlock As clsCoil = CType(CType(ovGrid(New Point(clsGrid.NUM_OF_COLUMNS - 1, 1)), clsCoilPin).SfbCoil, clsCoil)
        Assert.That(CType(ovContact, clsContact).opSfbType, [Is].SameAs(ovCounterBlock))
        Assert.That(ovGrid.ptmGridCursor, [Is].EqualTo(New Point(0, 1)))

        ' The bitmap is two cells wide and three high. The contact is drawn into the left cell,
        ' and only the counter's first pin is drawn, at one cell width. The counter's box is still
        ' expected to run down all three rows.
        Using bmpLadder As New Bitmap(clsGrid.CELL_WIDTH * 2, clsGrid.CELL_HEIGHT * 3)
            Using grfLadder As Graphics = Graphics.FromImage(bmpLadder)
                grfLadder.Clear(Color.White)
                ' Draw paints through the grid's grfmGraphics, so setting it to the bitmap's
                ' Graphics sends both drawings into the bitmap.
                ovGrid.grfmGraphics = grfLadder
                ovContact.Draw(New Point(0, 0))
                ovGrid(New Point(clsGrid.NUM_OF_COLUMNS - 1, 1)).Draw(New Point(clsGrid.CELL_WIDTH, 0))
            End Using
            Assert.That(InkIn(bmpLadder, New Rectangle(36, 22, 24, 17)), [Is].GreaterThan(0), "contact plates")
            ' A strip 2 pixels wide, starting 8 pixels below the top and ending 8 above the bottom
            ' of the three rows. More than 100 inked pixels in it means a line runs down through
            ' the rows drawn by the single pin.
            Assert.That(InkIn(bmpLadder, New Rectangle(clsGrid.CELL_WIDTH + 30, 8, 2, clsGrid.CELL_HEIGHT * 3 - 16)), [Is].GreaterThan(100), "counter box over three rows")
        End Using
    End Sub

    ''' <summary>
    ''' The same library node yields a new block on each click, and row 0 and row 1 each get an
    ''' input. A contact placed later binds to the output placed last (row 7), not to the one placed
    ''' earlier at row 8.
    ''' </summary>
    <Test()>
    Public Sub LibraryBlockChosenAgainPlacesAnotherAndAContactReadsTheCoilPlacedLast()
        Dim frmEditor As frmDrawLadder = StartedEditor()
        Dim tnContact As TreeNode = Main.My.MyProject.Forms.frmSfbToolsWindow.treSfbProjectTreeView.Nodes(0).Nodes(0).Nodes(0).Nodes(10)
        For ilRow As Integer = 0 To 1
            ' The node is set as selected again before each click, so the second click runs with
            ' an unchanged selection.
            Main.My.MyProject.Forms.frmSfbToolsWindow.treSfbProjectTreeView.SelectedNode = tnContact
            frmEditor.ClickCell(New Point(5, ilRow * clsGrid.CELL_HEIGHT + 5))
            Assert.That(frmEditor.omLadderData(New Point(0, ilRow)), [Is].InstanceOf(GetType(clsInput)), "row " & ilRow)
        Next

        Dim ovLower As New clsOutput(frmEditor.omLadderData, clsOutput.enmOutputType.STATE_CHANGE_COIL)
        frmEditor.PlaceBlock(ovLower, New Point(0, 8))
        Dim ovPlacedLast As New clsOutput(frmEditor.omLadderData, clsOutput.enmOutputType.STATE_CHANGE_COIL)
        frmEditor.PlaceBlock(ovPlacedLast, New Point(0, 7))
        Dim ovContact As New clsContact(frmEditor.omLadderData, clsContact.enmContactType.NO)
        frmEditor.PlaceBlock(ovContact, New Point(1, 0))
        Assert.That(ovContact.opSfbType, [Is].SameAs(ovPlacedLast))
    End Sub

    ''' <summary>
    ''' Round-trips every block type through lpData. Each block's bytes, read for setting value 0
    ''' and 1, are fed to a new block of the same type, whose bytes must then match. For value 0 the
    ''' first byte is dropped before the setter: bytes [h, a, b] go in as [a, b], yet [h, a, b] must
    ''' come back. The reading block never gets uspIndex 7, so anything taken from the index must
    ''' come from the data.
    ''' </summary>
    <Test()>
    Public Sub EveryBlocksDataReadBackBySetterGivesTheSameBlock()
        Dim ovGrid As New clsGrid
        Dim lmFactories As New List(Of Func(Of clsCoil)) From {
            Function() New clsInput(ovGrid), Function() New clsOutput(ovGrid, clsOutput.enmOutputType.BISTABLE_SET_RESET_COIL),
            Function() New clsNotContact(ovGrid), Function() New clsPosEdgContact(ovGrid, 1), Function() New clsNegEdgContact(ovGrid, 1),
            Function() New clsFirstScanContact(ovGrid, 1), Function() New clsAuxRelay(ovGrid, 1), Function() New clsCounterUpDown(ovGrid),
            Function() New clsRetentiveCounterUp(ovGrid), Function() New clsRetentiveCounterDown(ovGrid), Function() New clsRetentiveCounterUpDown(ovGrid),
            Function() New clsHourCounter(ovGrid), Function() New clsArithmeticMod(ovGrid), Function() New clsArithmeticSub(ovGrid),
            Function() New clsLogicalOr(ovGrid), Function() New clsMove(ovGrid), Function() New clsProportionalIntegral(ovGrid),
            Function() New clsProportional(ovGrid), Function() New clsProportionalIntegralDerivative(ovGrid), Function() New clsPwm2(ovGrid)}
        For Each fnCreate As Func(Of clsCoil) In lmFactories
            Dim ovBlock As clsCoil = fnCreate()
            ovBlock.uspIndex = 7
            For Each btSetVal As Byte In New Byte() {0, 1}
                ' Clears the block's data before each serialization, for each of the two setting
                ' values.
                ovBlock.ClearlpData()
                Dim lmData As New List(Of Byte)(ovBlock.lpData(btSetVal))
                Dim ovRead As clsCoil = fnCreate()
                Dim lmRead As New List(Of Byte)(lmData)
                If btSetVal <> 1 AndAlso lmRead.Count > 0 Then lmRead.RemoveAt(0)
                ovRead.lpData(btSetVal) = lmRead
                Assert.That(ovRead.lpData(btSetVal), [Is].EqualTo(lmData), ovBlock.GetType().Name & " " & btSetVal)
            Next
        Next

        ' An IMM_NC contact linked to an aux relay, with index 4, is read back by a default
        ' contact that already has its own aux relay. The type must come from the data, and the
        ' bytes must match.
        Dim ovContact As New clsContact(ovGrid, clsContact.enmContactType.IMM_NC)
        ovContact.opSfbType = New clsAuxRelay(ovGrid, 0)
        ovContact.uspIndex = 4
        Dim lmContactData As New List(Of Byte)(ovContact.lpData)
        Dim ovReadContact As New clsContact(ovGrid)
        ovReadContact.opSfbType = New clsAuxRelay(ovGrid, 0)
        ovReadContact.lpData = New List(Of Byte)(lmContactData)
        Assert.That(ovReadContact.btpType, [Is].EqualTo(CByte(clsContact.enmContactType.IMM_NC)))
        Assert.That(ovReadContact.lpData, [Is].EqualTo(lmContactData))
        ' Two bytes, 64 then 32, make the setter treat the contact as a connection. The setter
        ' takes bytes off the caller's list, leaving only the header byte 32.
        Dim lmConnection As New List(Of Byte) From {64, 32}
        ovReadContact.lpData = lmConnection
        Assert.That(ovReadContact.btpType, [Is].EqualTo(CByte(clsContact.enmContactType.CONNECTION)))
        Assert.That(lmConnection, [Is].EqualTo(New Byte() {32}), "a connection's data is its header byte alone")
    End Sub

    ''' <summary>
    ''' Uses an editor that is never shown, with 35 rows and usmVisibleRows 10, so the last start
    ''' row is 35 − 11 = 24. Page down: 10 goes to 20, and 20 goes only to 24. A start of 26 stays.
    ''' With the cursor Y at 10, a start of 4 goes to 14. Page up with the cursor at 0: 25 goes to
    ''' 15, 10 goes to 0, and 3 snaps to 0 while the cursor Y stays 2.
    ''' </summary>
    <Test()>
    Public Sub PageDownAndPageUpMoveTheVisibleRowsAsTheirCommentsSay()
        Dim frmEditor As New frmDrawLadder
        Dim ovGrid As clsGrid = frmEditor.omLadderData
        ' Rows are added relative to the current count, so the grid has exactly 35 rows whatever a
        ' new grid starts with.
        ovGrid.AddRows(35 - ovGrid.almContact.Count)
        ovGrid.usmVisibleRows = 10
        ovGrid.ptmScreenStart.Y = 10
        frmEditor.PageDownFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(20), "a whole page when more than a page remains")
        frmEditor.PageDownFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(24), "only far enough to end on the last row")
        ovGrid.ptmScreenStart.Y = 26
        frmEditor.PageDownFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(26), "less than a page below the cursor row: stays")
        ovGrid.ptmScreenStart.Y = 4
        ovGrid.ptmCursor.Y = 10
        frmEditor.PageDownFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(14), "cursor on the last visible row: a full page")

        ovGrid.ptmCursor.Y = 0
        ovGrid.ptmScreenStart.Y = 25
        frmEditor.PageUpFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(15))
        ovGrid.ptmScreenStart.Y = 10
        frmEditor.PageUpFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(0))
        ovGrid.ptmScreenStart.Y = 3
        ovGrid.ptmCursor.Y = 2
        frmEditor.PageUpFunctionality()
        Assert.That(ovGrid.ptmScreenStart.Y, [Is].EqualTo(0), "less than a page from the top snaps to row 0")
        Assert.That(ovGrid.ptmCursor.Y, [Is].EqualTo(2))
    End Sub

    ''' <summary>
    ''' Both the first MDI editor and the new one must lie inside the MDI client, with their scroll
    ''' bars inside them. The number of rows shown is usmVisibleRows + 1. The range check makes that
    ''' number floor(picture height / CELL_HEIGHT): a 500-pixel box with 40-pixel cells shows 12
    ''' whole rows.
    ''' </summary>
    <Test()>
    Public Sub PageDownInTheStartsEditorShowsEveryRowOnceWithinTheWindow()
        Dim frmEditor As frmDrawLadder = StartedEditor()
        Dim rctClient As Rectangle = Main.My.MyProject.Forms.frmMain.Controls.OfType(Of MdiClient)().First().ClientRectangle
        For Each frmOpened As frmDrawLadder In New frmDrawLadder() {Main.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmDrawLadder)().First(), frmEditor}
            Assert.That(rctClient.Contains(frmOpened.Bounds), [Is].True, "the editor within the main window")
            Assert.That(frmOpened.ClientRectangle.Contains(frmOpened.vsbDrawLad.Bounds) And frmOpened.ClientRectangle.Contains(frmOpened.hsbDrawLad.Bounds), [Is].True, "its scroll bars within it")
        Next
        Dim ovGrid As clsGrid = frmEditor.omLadderData
        Dim ilShown As Integer = ovGrid.usmVisibleRows + 1
        Assert.That(ilShown * clsGrid.CELL_HEIGHT, [Is].InRange(frmEditor.picDrawLadder.Height - clsGrid.CELL_HEIGHT + 1, frmEditor.picDrawLadder.Height), "rows shown whole")
        ' The highest value a scroll bar can reach is Maximum − LargeChange + 1. It must equal the
        ' last start row, which is the row count minus the rows shown.
        Assert.That(frmEditor.vsbDrawLad.Maximum - frmEditor.vsbDrawLad.LargeChange + 1, [Is].EqualTo(ovGrid.almContact.Count - ilShown), "the scroll bar's last page")
        ' Pages down until the start stops moving. Every step has to move between 1 and ilShown
        ' rows, and the final page has to end exactly on the last row.
        Do
            Dim ilStart As Integer = ovGrid.ptmScreenStart.Y
            frmEditor.PageDownFunctionality()
            If ovGrid.ptmScreenStart.Y = ilStart Then Exit Do
            Assert.That(ovGrid.ptmScreenStart.Y - ilStart, [Is].InRange(1, ilShown), "no row skipped")
        Loop
        Assert.That(ovGrid.ptmScreenStart.Y + ilShown, [Is].EqualTo(ovGrid.almContact.Count), "the last page ends on the last row")
        frmEditor.Dispose()
    End Sub

    ''' <summary>
    ''' Gives the vertical scroll bar focus, then raises the protected OnMouseDown of the picture
    ''' box through reflection, at (5,5). The scroll bar must no longer be focused afterwards.
    ''' </summary>
    <Test()>
    Public Sub AClickOnTheLadderTakesTheKeysFromTheScrollBar()
        Dim frmEditor As frmDrawLadder = StartedEditor()
        frmEditor.vsbDrawLad.Focus()
        Assert.That(frmEditor.vsbDrawLad.Focused, [Is].True)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frmEditor.picDrawLadder, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.That(frmEditor.vsbDrawLad.Focused, [Is].False, "PageDown then pages the view once, not again in the scroll bar")
        frmEditor.Dispose()
    End Sub

    ''' <summary>
    ''' oIf returns its condition and opens a level, and oElse answers for the innermost open level.
    ''' After oIf(True) and oIf(False), oElse gives True. After one oEndIf, it gives False for the
    ''' outer True. Both levels are closed, because the stack is shared.
    ''' </summary>
    <Test()>
    Public Sub ConditionStackAnswersElseForTheInnermostOpenIf()
        Assert.That(oIf(omTrue), [Is].True)
        Assert.That(oIf(omFalse), [Is].False)
        Assert.That(oElse(), [Is].True)
        oEndIf()
        Assert.That(oElse(), [Is].False)
        oEndIf()
    End Sub

End Class
