''' <summary>
''' The start's main window, editor, tools, information and property windows.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class StartTests

    <Test()>
    Public Sub StartOpensTheMainWindowWithEditorLibraryTreeAndToolWindows()
        ' Uses the My.Forms default instance, so both tests in this class work on the same main
        ' window.
        Dim frm As frmMain = Main.My.MyProject.Forms.frmMain
        frm.Show()
        Assert.That(frm.IsMdiContainer, [Is].True)
        Assert.That(frm.MainMenuStrip, [Is].SameAs(frm.MdiParentMenuBar))
        Assert.That(frm.StandardToolbar.Items.Contains(frm.tlbSavebtn), [Is].True)
        Assert.That(frm.DebugToolBar.Items.Contains(frm.tlbExeSingleScanbtn), [Is].True)

        ' The editor is the first MDI child of its type that the main window opens at start.
        Dim frmEditor As frmDrawLadder = frm.MdiChildren.OfType(Of frmDrawLadder)().First()
        ' The caption must come from the "BlankSpace" resource string, and the new editor's grid
        ' must hold no blocks.
        Assert.That(frmEditor.Text, [Is].EqualTo(ResrcF.GetString("BlankSpace")), "captions through LoadResStrings")
        Assert.That(frmEditor.omLadderData.GetBlocks(), [Is].Empty)
        Dim tvTree As TreeView = Main.My.MyProject.Forms.frmSfbToolsWindow.treSfbProjectTreeView
        Dim strlCaptions As New List(Of String)
        ' The first node's first child holds the libraries, and each library's children are its
        ' blocks; captions from both levels go into one list.
        For Each tnLibrary As TreeNode In tvTree.Nodes(0).Nodes(0).Nodes
            strlCaptions.Add(tnLibrary.Text)
            For Each tnBlock As TreeNode In tnLibrary.Nodes
                strlCaptions.Add(tnBlock.Text)
            Next
        Next
        Assert.That(strlCaptions, Has.Member("Counters Lib").And.Member("Counter 3").And.All.Not.Null)
        Assert.That(Main.My.MyProject.Forms.frmInfoWindow.Visible And Main.My.MyProject.Forms.frmPropertyWindow.Visible, [Is].True)
    End Sub

    <Test()>
    Public Sub FileMenuKeepsItsItemsBesideTheEditorsAndStatusBarFollowsItsCheck()
        Dim frm As frmMain = Main.My.MyProject.Forms.frmMain
        frm.Show()
        Dim frmEditor As frmDrawLadder = frm.MdiChildren.OfType(Of frmDrawLadder)().First()
        ' Activating another window and then the editor makes the editor's menu merge into the
        ' main window's.
        Main.My.MyProject.Forms.frmPropertyWindow.Activate()
        frmEditor.Activate()
        ' These are the main window's own File items, as opposed to the editor's Save item merged
        ' beside them.
        Dim lmOwn() As ToolStripItem = {frm.mnuFileNew, frm.mnuFileOpen, frm.mnuFileRecentFiles, frm.mnuFileExit}
        Assert.That(frm.mnuFile.DropDownItems, Has.Member(frmEditor.mnuFileSave).And.Member(frm.mnuFileExit))
        For Each blnSimulating As Boolean In New Boolean() {True, False}
            ' A single scan starts simulation, and StopScan returns to edit mode.
            If blnSimulating Then frmEditor.SingleScan() Else frmEditor.StopScan()
            For Each tsiItem As ToolStripItem In lmOwn
                ' Each own item must be both in the menu and available only when not simulating.
                Assert.That(frm.mnuFile.DropDownItems.Contains(tsiItem) And tsiItem.Available, [Is].EqualTo(Not blnSimulating), tsiItem.Text)
            Next
        Next

        Assert.That(frm.StatusBar.Visible And frm.mnuViewStatusbar.Checked, [Is].True)
        For Each blnShown As Boolean In New Boolean() {False, True}
            ' Each click toggles the status bar, first hiding it and then showing it, and the main
            ' window's check mark must follow the editor's.
            frmEditor.mnuViewStatusbar.PerformClick()
            Assert.That(frm.StatusBar.Visible, [Is].EqualTo(blnShown))
            Assert.That(frm.mnuViewStatusbar.Checked And frmEditor.mnuViewStatusbar.Checked, [Is].EqualTo(blnShown))
        Next
    End Sub

End Class
