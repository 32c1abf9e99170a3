''' <summary>
''' Save and open, undo and redo, and Retain SFB Set Value.
''' </summary>
<TestFixture()>
Public Class FileTests
    Inherits EditorTests

    ''' <summary>
    ''' Builds a ladder whose saved form has to carry links and settings. The pieces are an input
    ''' and a counter placed at the same cell, a normally closed contact at (1,1), and a modulus
    ''' block with a constant divisor. The ladder is saved, reopened and compared. The test then
    ''' opens a plain text file and expects it to be refused.
    ''' </summary>
    <Test()>
    Public Sub SavedLadderOpensWithTheSameBlocksAndSettings()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        ' The counter goes into cell (0,0), where the input was just placed. The check on the
        ' reopened contact at (1,1) expects that contact to be bound to this counter.
        frmmEditor.PlaceBlock(New clsInput(ovGrid), New Point(0, 0))
        Dim ovCounter As New clsCounterUpDown(ovGrid)
        frmmEditor.PlaceBlock(ovCounter, New Point(0, 0))
        ' The threshold is changed after the counter is placed, so the saved file has to hold the
        ' value as edited on the placed block. The value 7 is checked after reopening.
        ovCounter.UpThreshold = 7
        frmmEditor.PlaceBlock(New clsContact(ovGrid, clsContact.enmContactType.NC), New Point(1, 1))
        Dim ovModulus As New clsArithmeticMod(ovGrid)
        frmmEditor.PlaceBlock(ovModulus, New Point(0, 3))
        ' Source 2 of the modulus block is given a constant: a Number address with value 3 and
        ' source type C. After reopening, sdmVal must still read 3.
        Dim ovDivisor As New clsVar(enmAddType.Number, 3)
        ovDivisor.btmSourceType = enmItemType.C
        ovModulus.opSrc2Add = ovDivisor
        ' VB's And on two Booleans evaluates both sides. The editor's save flag and the main
        ' toolbar's Save button must both be on after the edits.
        Assert.That(frmmEditor.omSaveFlag.SaveUndoRedoFlag And Main.My.MyProject.Forms.frmMain.tlbSavebtn.Enabled, [Is].True)

        ' The same temp subfolder is used by the other test in this fixture for first.lad and
        ' other.lad.
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "MainTests", "ladder.lad")
        frmmEditor.SaveFile(strPath)
        ' Or is False only when both are off, so saving has to clear the flag and disable the
        ' toolbar button together.
        Assert.That(frmmEditor.omSaveFlag.SaveUndoRedoFlag Or Main.My.MyProject.Forms.frmMain.tlbSavebtn.Enabled, [Is].False)

        ' OpenFile gives a new editor for a ladder file. Its caption is the bare file name,
        ' without the folder.
        Dim frmOpened As frmDrawLadder = Main.My.MyProject.Forms.frmMain.OpenFile(strPath)
        Dim ovOpened As clsGrid = frmOpened.omLadderData
        Assert.That(frmOpened.Text, [Is].EqualTo("ladder.lad"))
        ' Every cell is compared by type, not by identity, because the reopened grid holds new
        ' objects. The original grid's row count and NUM_OF_COLUMNS bound the walk.
        For ilRow As Integer = 0 To ovGrid.almContact.Count - 1
            For ilCol As Integer = 0 To clsGrid.NUM_OF_COLUMNS - 1
                Assert.That(ovOpened(New Point(ilCol, ilRow)).GetType(), [Is].EqualTo(ovGrid(New Point(ilCol, ilRow)).GetType()))
            Next
        Next
        ' The reopened blocks are searched for by type rather than taken from a cell, so the check
        ' does not rest on which cell the counter's data lands in.
        Dim ovOpenedCounter As clsCounterUpDown = CType(ovOpened.GetBlocks().Find(Function(ovBlock) TypeOf ovBlock Is clsCounterUpDown), clsCounterUpDown)
        Assert.That(ovOpenedCounter.UpThreshold, [Is].EqualTo(7))
        ' SameAs requires the reopened contact to point at the reopened counter object itself.
        ' Loading therefore has to rebuild links between blocks, not only their types.
        Assert.That(CType(ovOpened(New Point(1, 1)), clsContact).opSfbType, [Is].SameAs(ovOpenedCounter))
        Dim ovOpenedModulus As clsArithmeticMod = CType(ovOpened.GetBlocks().Find(Function(ovBlock) TypeOf ovBlock Is clsArithmeticMod), clsArithmeticMod)
        Assert.That(ovOpenedModulus.opSrc2Add.sdmVal, [Is].EqualTo(3))
        frmOpened.Dispose()

        ' A file that is not a ladder: OpenFile must give Nothing and add no MDI child. Single()
        ' throws unless the info window holds exactly one entry, and that entry's description must
        ' start with the file name and a colon.
        Dim strText As String = IO.Path.Combine(IO.Path.GetTempPath(), "MainTests", "notes.txt")
        IO.File.WriteAllText(strText, "two" & vbLf & "lines" & vbLf)
        Dim ilEditors As Integer = Main.My.MyProject.Forms.frmMain.MdiChildren.Length
        Assert.That(Main.My.MyProject.Forms.frmMain.OpenFile(strText), [Is].Null)
        Assert.That(Main.My.MyProject.Forms.frmMain.MdiChildren.Length, [Is].EqualTo(ilEditors), "no editor added")
        Assert.That(Main.My.MyProject.Forms.frmInfoWindow.lmEntries.Single().strpDescription, Does.StartWith("notes.txt: "))
    End Sub

    ''' <summary>
    ''' Save, Undo and Redo on the main toolbar follow whichever editor is in front. Keyboard
    ''' shortcuts sent to the front ladder act on that ladder only.
    ''' </summary>
    <Test()>
    Public Sub SaveUndoAndRedoButtonsFollowTheActiveEditor()
        Dim frm As frmMain = Main.My.MyProject.Forms.frmMain
        Assert.That(frm.tlbSavebtn.Enabled Or frm.tlbUndobtn.Enabled Or frm.tlbRedobtn.Enabled Or frmmEditor.mnuFileSave.Enabled Or frmmEditor.mnuEditUndo.Enabled, [Is].False, "a new ladder")
        frmmEditor.PlaceBlock(New clsInput(frmmEditor.omLadderData), New Point(0, 0))
        ' Opening a second, unchanged editor puts it in front. The first editor's pending change
        ' must then no longer show on the toolbar.
        Dim frmOther As frmDrawLadder = frm.OpenEditor()
        Assert.That(frm.tlbSavebtn.Enabled Or frm.tlbUndobtn.Enabled Or frmOther.mnuFileSave.Enabled, [Is].False, "the other, unchanged ladder")
        frmOther.PlaceBlock(New clsInput(frmOther.omLadderData), New Point(0, 0))
        frmOther.PlaceBlock(New clsInput(frmOther.omLadderData), New Point(0, 1))
        ' Ctrl+S saves to strmFilePath. After the save, the front editor's caption must be its
        ' file name, while the first editor stays marked as changed.
        frmmEditor.strmFilePath = IO.Path.Combine(IO.Path.GetTempPath(), "MainTests", "first.lad")
        frmOther.strmFilePath = IO.Path.Combine(IO.Path.GetTempPath(), "MainTests", "other.lad")
        PressShortcut(frmOther, Keys.Control Or Keys.S)
        Assert.That(frmOther.Text = "other.lad" And frmmEditor.omSaveFlag.SaveUndoRedoFlag, [Is].True, "Ctrl+S saves the ladder in front")
        PressShortcut(frmOther, Keys.F7)
        ' F7 must leave exactly one info entry: the program-size message formatted with the count
        ' of instructions from Compile. Compile is run again here to get that count, so two
        ' compiles of an unchanged ladder must give the same size.
        Assert.That(Main.My.MyProject.Forms.frmInfoWindow.lmEntries.Single().strpDescription, [Is].EqualTo(String.Format(ResrcF.GetString("msgProgramSize"), frmOther.Compile().Count)), "F7 compiles it")
        ' SingleScan puts the first ladder into run mode. Ctrl+F5 sent to the other ladder must
        ' not take the first one out of it.
        frmmEditor.SingleScan()
        PressShortcut(frmOther, Keys.Control Or Keys.F5)
        Assert.That(frmmEditor.omLadderData.blnRunOrEditMode, [Is].True, "Ctrl+F5 in front leaves the ladder behind in simulation")
        frmmEditor.StopScan()
        PressShortcut(frmOther, Keys.F5)
        PressShortcut(frmOther, Keys.F9)
        ' After StopScan on the first ladder, F5 then F9 on the front ladder must leave only the
        ' front ladder running.
        Assert.That(frmOther.omLadderData.blnRunOrEditMode And Not frmmEditor.omLadderData.blnRunOrEditMode, [Is].True, "F5 and F9 scan the ladder in front")
        PressShortcut(frmOther, Keys.Control Or Keys.F5)
        Assert.That(frmOther.omLadderData.blnRunOrEditMode, [Is].False, "Ctrl+F5 stops it")
        ' Closing the front editor brings the first one back in front. The toolbar and its menus
        ' must then reflect its one unsaved placement and its undo history.
        frmOther.Close()
        Assert.That(frm.tlbSavebtn.Enabled And frm.tlbUndobtn.Enabled And frmmEditor.mnuFileSave.Enabled And frmmEditor.mnuEditUndo.Enabled, [Is].True, "the changed ladder, in front again")
        ' One toolbar Undo removes the only placement. Undo goes off, Redo comes on, and cell
        ' (0,0) is blank again.
        frm.tlbUndobtn.PerformClick()
        Assert.That(frm.tlbUndobtn.Enabled Or Not frm.tlbRedobtn.Enabled, [Is].False)
        Assert.That(frmmEditor.omLadderData(New Point(0, 0)), [Is].InstanceOf(GetType(clsBlankSpace)))
        ' Teardown disposes only frmmEditor, so the second editor is disposed here.
        frmOther.Dispose()
    End Sub

    ''' <summary>
    ''' Gives the cell in column 0 of the given row of the fixture's editor.
    ''' </summary>
    Private Function BlockAt(ByVal ilvRow As Integer) As clsCell
        Return frmmEditor.omLadderData(New Point(0, ilvRow))
    End Function

    ''' <summary>
    ''' A key pressed on the editor, as its KeyDown gets it.
    ''' </summary>
    Private Sub PressKey(ByVal kyvKey As Keys)
        ' OnKeyDown is protected, so it is invoked through reflection on the editor form. This
        ' raises the form's KeyDown handling directly and skips PreProcessMessage, unlike
        ' PressShortcut.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frmmEditor, New Object() {New KeyEventArgs(kyvKey)})
    End Sub

    ''' <summary>
    ''' A shortcut key pressed on the ladder of frmvEditor, as the program's key routing gets it.
    ''' </summary>
    Private Shared Sub PressShortcut(ByVal frmvEditor As frmDrawLadder, ByVal kyvKey As Keys)
        ' Builds a Windows key-down message (0x100) for the ladder picture box, with the Keys
        ' value, modifiers included, as its wParam. The message is passed to PreProcessMessage,
        ' where shortcut routing sees it before any KeyDown handler.
        frmvEditor.picDrawLadder.PreProcessMessage(Message.Create(frmvEditor.picDrawLadder.Handle, &H100, New IntPtr(kyvKey), IntPtr.Zero))
    End Sub

    ''' <summary>
    ''' Places inputs at rows 0 and 1 with a click in between, then walks undo and redo through both
    ''' keys and the editor's own methods.
    ''' </summary>
    <Test()>
    Public Sub UndoAndRedoBringTheEarlierAndLaterLaddersBack()
        frmmEditor.PlaceBlock(New clsInput(frmmEditor.omLadderData), New Point(0, 0))
        ' ClickCell takes pixel coordinates, and (5,5) lies inside cell (0,0), so this selects the
        ' input just placed there.
        frmmEditor.ClickCell(New Point(5, 5))
        frmmEditor.PlaceBlock(New clsInput(frmmEditor.omLadderData), New Point(0, 1))
        ' Ctrl+Z undoes only the later placement, at row 1, and leaves row 0 in place.
        PressKey(Keys.Control Or Keys.Z)
        Assert.That(BlockAt(0), [Is].InstanceOf(GetType(clsInput)))
        Assert.That(BlockAt(1), [Is].InstanceOf(GetType(clsBlankSpace)))
        ' After the undo, the property window must show the object now held at (0,0), not whatever
        ' was selected before the undo.
        Assert.That(Main.My.MyProject.Forms.frmPropertyWindow.pgProperties.SelectedObject, [Is].SameAs(BlockAt(0)), "the property window shows the ladder's block")
        ' A second undo empties row 0, and CanUndo goes False. The history held exactly these two
        ' placements.
        frmmEditor.Undo()
        Assert.That(BlockAt(0), [Is].InstanceOf(GetType(clsBlankSpace)))
        Assert.That(frmmEditor.omSaveFlag.CanUndo, [Is].False)
        ' Ctrl+Y redoes only the first placement. CanRedo stays True because the placement at row
        ' 1 can still be redone.
        PressKey(Keys.Control Or Keys.Y)
        Assert.That(BlockAt(0), [Is].InstanceOf(GetType(clsInput)))
        Assert.That(BlockAt(1), [Is].InstanceOf(GetType(clsBlankSpace)))
        Assert.That(frmmEditor.omSaveFlag.CanRedo, [Is].True)
        ' A fresh edit after an undo discards the remaining redo history.
        frmmEditor.PlaceBlock(New clsInput(frmmEditor.omLadderData), New Point(0, 2))
        Assert.That(frmmEditor.omSaveFlag.CanRedo, [Is].False)
    End Sub

    ''' <summary>
    ''' Each click of the Retain SFB Set Value menu flips the shared blnmSFBRetainValue and marks
    ''' the ladder changed. The test expects the flag to start False, and the second click returns
    ''' it to False for later tests.
    ''' </summary>
    <Test()>
    Public Sub RetainOptionFollowsTheMenuAndMarksTheLadderUnsaved()
        frmmEditor.mnuToolsRetainSFBSetValue.PerformClick()
        Assert.That(blnmSFBRetainValue, [Is].True)
        Assert.That(frmmEditor.omSaveFlag.SaveUndoRedoFlag, [Is].True)
        frmmEditor.mnuToolsRetainSFBSetValue.PerformClick()
        Assert.That(blnmSFBRetainValue, [Is].False)
    End Sub

End Class
