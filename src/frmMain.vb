'''**********************************************************************************************************************
''' Class Name        : frmMain
''' 
''' <summary>
''' The MDI parent window of the program: its menu bar, toolbars and status bar, the ladder
''' editors, the tools window, the information window and the property window.
''' </summary>
'''**********************************************************************************************************************
Public Class frmMain

    ''' <summary>
    ''' The start: the help file beside the program, the tools window with the block library, the
    ''' information window, the property window and an editor with an empty ladder.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        hlpHelp.HelpNamespace = IO.Path.Combine(Application.StartupPath, My.Application.Info.AssemblyName & ".chm")
        frmSfbToolsWindow.MdiParent = Me
        frmSfbToolsWindow.Show()
        Dim ovProjectPanel As New clsProjectPanelView
        ovProjectPanel.ProjectName = ResrcF.GetString("304")
        ovProjectPanel.Show()
        frmSfbToolsWindow.treSfbProjectTreeView.ExpandAll()
        frmSfbToolsWindow.treSfbProjectTreeView.Nodes(0).EnsureVisible()
        ShowToolWindow(frmInfoWindow, True)
        ShowToolWindow(frmPropertyWindow, True)
        AddHandler frmInfoWindow.FormClosing, AddressOf ToolWindow_FormClosing
        AddHandler frmPropertyWindow.FormClosing, AddressOf ToolWindow_FormClosing
        ' The tools window at the left, the property window at the right, the information window
        ' between them at the bottom; the editors open above it.
        Dim szlClient As Size = Controls.OfType(Of MdiClient)().First().ClientSize
        frmSfbToolsWindow.SetBounds(0, 0, frmSfbToolsWindow.Width, szlClient.Height)
        frmPropertyWindow.SetBounds(szlClient.Width - frmPropertyWindow.Width, 0, frmPropertyWindow.Width, szlClient.Height)
        frmInfoWindow.SetBounds(frmSfbToolsWindow.Width, szlClient.Height - frmInfoWindow.Height, frmPropertyWindow.Left - frmSfbToolsWindow.Width, frmInfoWindow.Height)
        OpenEditor()
    End Sub

    ''' <summary>
    ''' Shows or hides a tool window (property or information window); its View menu item's check
    ''' follows.
    ''' </summary>
    Public Sub ShowToolWindow(ByVal frmvWindow As Form, ByVal blnvShow As Boolean)
        frmvWindow.MdiParent = Me
        frmvWindow.Visible = blnvShow
        If frmvWindow Is frmPropertyWindow Then
            mnuViewPropertyWindow.Checked = blnvShow
            If ActiveChild() IsNot Nothing Then ActiveChild().mnuViewPropertyWindow.Checked = blnvShow
        Else
            mnuViewInfoWindow.Checked = blnvShow
            If ActiveChild() IsNot Nothing Then ActiveChild().mnuViewInfoWindow.Checked = blnvShow
        End If
    End Sub

    ''' <summary>
    ''' Closing a tool window only hides it, so its View menu item shows it again.
    ''' </summary>
    Private Sub ToolWindow_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ShowToolWindow(CType(sender, Form), False)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the status bar; the View > Statusbar items' checks follow.
    ''' </summary>
    Public Sub ShowStatusBar(ByVal blnvShow As Boolean)
        StatusBar.Visible = blnvShow
        mnuViewStatusbar.Checked = blnvShow
        If ActiveChild() IsNot Nothing Then ActiveChild().mnuViewStatusbar.Checked = blnvShow
    End Sub

    Private Sub mnuViewStatusbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewStatusbar.Click
        ShowStatusBar(Not mnuViewStatusbar.Checked)
    End Sub

    Private Sub mnuViewPropertyWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPropertyWindow.Click
        ShowToolWindow(frmPropertyWindow, Not frmPropertyWindow.Visible)
    End Sub

    ''' <summary>
    ''' Opens a new ladder editor as a child window, its captions from Main.Strings.
    ''' </summary>
    Public Function OpenEditor() As frmDrawLadder
        Dim frmEditor As New frmDrawLadder
        frmEditor.MdiParent = Me
        ' Mono raises MdiChildActivate for a new child only; the editor's Activated follows each switch.
        AddHandler frmEditor.Activated, AddressOf UpdateSavebtn
        Dim ovLanguage As New UpdateLanguage
        ovLanguage.LoadResStrings(frmEditor)
        frmEditor.Show()
        frmEditor.SetBounds(frmSfbToolsWindow.Width, 0, frmInfoWindow.Width, frmInfoWindow.Top)
        Return frmEditor
    End Function

    ''' <summary>
    ''' Enables Save while the active ladder has changes not saved, and Undo and Redo while its
    ''' history has a step to take.
    ''' </summary>
    Public Sub UpdateSavebtn() Handles Me.MdiChildActivate
        Dim frmEditor As frmDrawLadder = ActiveChild()
        tlbSavebtn.Enabled = frmEditor IsNot Nothing AndAlso frmEditor.omSaveFlag.SaveUndoRedoFlag
        tlbUndobtn.Enabled = frmEditor IsNot Nothing AndAlso frmEditor.omSaveFlag.CanUndo
        tlbRedobtn.Enabled = frmEditor IsNot Nothing AndAlso frmEditor.omSaveFlag.CanRedo
        If frmEditor IsNot Nothing Then frmEditor.mnuFileSave.Enabled = tlbSavebtn.Enabled
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click, tlbNewbtn.Click
        OpenEditor()
    End Sub

    Private Sub tlbExeSingleScanbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbExeSingleScanbtn.Click
        ActiveChild().SingleScan()
    End Sub

    Private Sub tlbContScanbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbContScanbtn.Click
        ActiveChild().ContinuousScan()
    End Sub

    Private Sub tlbStopScanbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbStopScanbtn.Click
        ActiveChild().StopScan()
    End Sub

    Private Sub tlbCompilebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbCompilebtn.Click
        ActiveChild().Compile()
    End Sub

    Private Sub mnuViewInfoWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewInfoWindow.Click
        ShowToolWindow(frmInfoWindow, Not frmInfoWindow.Visible)
    End Sub

    ''' <summary>
    ''' File > Open: a ladder file chosen by the user, in a new editor.
    ''' </summary>
    Public Sub OpenFile() Handles mnuFileOpen.Click, tlbOpenbtn.Click
        If dlgFileOpen.ShowDialog(Me) = DialogResult.OK Then OpenFile(dlgFileOpen.FileName)
    End Sub

    ''' <summary>
    ''' Reads a ladder file, then shows it in a new editor. A file that is no ladder opens none:
    ''' the information window says why. Returns the editor, or Nothing.
    ''' </summary>
    Public Function OpenFile(ByVal strvPath As String) As frmDrawLadder
        Dim ovGrid As New clsGrid
        Try
            ReadFile(strvPath, ovGrid, enmFileType.LadderFileType, False)
        Catch ex As Exception
            frmInfoWindow.ClearEntries()
            frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.ERRORS, 0, IO.Path.GetFileName(strvPath) & ": " & ex.Message, 0, 0))
            ShowToolWindow(frmInfoWindow, True)
            Return Nothing
        End Try
        Dim frmEditor As frmDrawLadder = OpenEditor()
        frmEditor.LoadFile(strvPath, ovGrid)
        Return frmEditor
    End Function

    Private Sub tlbSavebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbSavebtn.Click
        ActiveChild().Save()
    End Sub

    Private Sub tlbUndobtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbUndobtn.Click
        ActiveChild().Undo()
    End Sub

    Private Sub tlbRedobtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbRedobtn.Click
        ActiveChild().Redo()
    End Sub

    ''' <summary>
    ''' Help > Content: the program's help file, through Windows' HTML Help.
    ''' </summary>
    Public Sub ShowHelpContent() Handles mnuHelpContent.Click, tlbHelpbtn.Click
        Help.ShowHelp(Me, hlpHelp.HelpNamespace)
    End Sub

    Private Sub tlbScanTime_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbScanTime.ButtonClick, mnuDbgScanTime.Click
        mnuDebugScanTimeClick()
    End Sub

    Private Sub tlbResetScanTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbResetScanTime.Click, mnuDbgResetScantime.Click
        mnuDebugResetScanTimeClick()
    End Sub

    Private Sub tlbDeviceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlbDeviceInfo.Click, mnuDbgDeviceInfo.Click
        mnuDebugDeviceInfoClick()
    End Sub

    Private Sub mnuToolUpdateFirware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolUpdateFirware.Click
        mnuToolUpdateFirwareClick()
    End Sub

    ''' <summary>
    ''' mnuFileExit_Click: File > Exit ends the program.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

End Class
