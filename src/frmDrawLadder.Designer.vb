<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDrawLadder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main.frmDrawLadder))
        Me.MdiChildMenuBar = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileProjectConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFilePrinterSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrintSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSend = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileRecentFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditInsertLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDeleteLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditInsertLineComment = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditExpandLad = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditToggleContact = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditJump = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpLineNo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpBeginingofLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpEndOfLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpPreviesBlock = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditJumpNextBlock = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditFindAndReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarStandardToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarCompileToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarDebugToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarGSMToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewProjectWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewPropertyWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewInfoWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewShowIoWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewShowComments = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewShowPopupComments = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewZoomIn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewZoomOut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewMasterPhoneBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsCompile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolsTransfer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferPcToDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferDeviceToPc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferStartDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferStopDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolUpdateFirware = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolsClockSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsComSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolsPasswordSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsRetainSFBSetValue = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebugOnlineOffLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebugContineousScan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebugSingleScan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgStopScan = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDbgScanTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgResetScantime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgDeviceInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExecuteAddWatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContent = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPass = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxtmnuProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuPointer = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuDelConnTool = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuInsertComment = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuExpandLad = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuToggleContact = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuFind = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxtmnuAddWatch = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxtmnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.hsbDrawLad = New System.Windows.Forms.HScrollBar
        Me.vsbDrawLad = New System.Windows.Forms.VScrollBar
        Me.ttIndicator = New System.Windows.Forms.ToolTip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.picDrawLadder = New System.Windows.Forms.PictureBox
        Me.MdiChildMenuBar.SuspendLayout()
        Me.ctxtMnu.SuspendLayout()
        CType(Me.picDrawLadder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MdiChildMenuBar
        '
        Me.MdiChildMenuBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MdiChildMenuBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MdiChildMenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuDebug, Me.mnuHelp, Me.mnuPass})
        Me.MdiChildMenuBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MdiChildMenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MdiChildMenuBar.Name = "MdiChildMenuBar"
        Me.MdiChildMenuBar.Size = New System.Drawing.Size(827, 24)
        Me.MdiChildMenuBar.TabIndex = 0
        Me.MdiChildMenuBar.Visible = False
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.ToolStripSeparator1, Me.mnuFileProjectConfig, Me.ToolStripSeparator2, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator3, Me.mnuFilePrinterSetup, Me.mnuFilePrintSelect, Me.mnuFilePrintPreview, Me.ToolStripSeparator4, Me.mnuFileSend, Me.ToolStripSeparator5, Me.mnuFileRecentFiles, Me.ToolStripSeparator30, Me.mnuFileExit})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFile.MergeIndex = 1
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Tag = "File"
        Me.mnuFile.Text = "File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFileNew.Image = CType(resources.GetObject("mnuFileNew.Image"), System.Drawing.Image)
        Me.mnuFileNew.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFileNew.MergeIndex = 1
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileNew.Tag = "New"
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFileOpen.MergeIndex = 2
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileOpen.Tag = "Open"
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileClose.MergeIndex = 2
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileClose.Tag = "Close"
        Me.mnuFileClose.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.ToolStripSeparator1.MergeIndex = 3
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileProjectConfig
        '
        Me.mnuFileProjectConfig.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileProjectConfig.MergeIndex = 4
        Me.mnuFileProjectConfig.Name = "mnuFileProjectConfig"
        Me.mnuFileProjectConfig.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileProjectConfig.Tag = "Project Configuration"
        Me.mnuFileProjectConfig.Text = "Project Configuration"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator2.MergeIndex = 5
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileSave.MergeIndex = 6
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileSave.Tag = "Save"
        Me.mnuFileSave.Text = "Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileSaveAs.MergeIndex = 7
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileSaveAs.Tag = "Save As"
        Me.mnuFileSaveAs.Text = "Save As"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator3.MergeIndex = 8
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFilePrinterSetup
        '
        Me.mnuFilePrinterSetup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFilePrinterSetup.Image = CType(resources.GetObject("mnuFilePrinterSetup.Image"), System.Drawing.Image)
        Me.mnuFilePrinterSetup.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrinterSetup.MergeIndex = 9
        Me.mnuFilePrinterSetup.Name = "mnuFilePrinterSetup"
        Me.mnuFilePrinterSetup.Size = New System.Drawing.Size(188, 22)
        Me.mnuFilePrinterSetup.Tag = "Print Setup"
        Me.mnuFilePrinterSetup.Text = "Print Setup"
        '
        'mnuFilePrintSelect
        '
        Me.mnuFilePrintSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFilePrintSelect.Image = CType(resources.GetObject("mnuFilePrintSelect.Image"), System.Drawing.Image)
        Me.mnuFilePrintSelect.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrintSelect.MergeIndex = 10
        Me.mnuFilePrintSelect.Name = "mnuFilePrintSelect"
        Me.mnuFilePrintSelect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrintSelect.Size = New System.Drawing.Size(188, 22)
        Me.mnuFilePrintSelect.Tag = "Print"
        Me.mnuFilePrintSelect.Text = "Print"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFilePrintPreview.Image = CType(resources.GetObject("mnuFilePrintPreview.Image"), System.Drawing.Image)
        Me.mnuFilePrintPreview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFilePrintPreview.MergeIndex = 11
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(188, 22)
        Me.mnuFilePrintPreview.Tag = "Print Preview"
        Me.mnuFilePrintPreview.Text = "Print Preview"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator4.MergeIndex = 12
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileSend
        '
        Me.mnuFileSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.mnuFileSend.Image = CType(resources.GetObject("mnuFileSend.Image"), System.Drawing.Image)
        Me.mnuFileSend.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFileSend.MergeIndex = 13
        Me.mnuFileSend.Name = "mnuFileSend"
        Me.mnuFileSend.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileSend.Tag = "Send"
        Me.mnuFileSend.Text = "Send"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator5.MergeIndex = 14
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileRecentFiles
        '
        Me.mnuFileRecentFiles.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFileRecentFiles.Name = "mnuFileRecentFiles"
        Me.mnuFileRecentFiles.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileRecentFiles.Tag = "Recent Files"
        Me.mnuFileRecentFiles.Text = "Recent Files"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.ToolStripSeparator30.MergeIndex = 4
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(185, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(188, 22)
        Me.mnuFileExit.Tag = "Exit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.ToolStripSeparator7, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.ToolStripSeparator8, Me.mnuEditInsertLine, Me.mnuEditDeleteLine, Me.mnuEditClear, Me.ToolStripSeparator31, Me.mnuEditSelectAll, Me.ToolStripSeparator17, Me.mnuEditInsertLineComment, Me.ToolStripSeparator15, Me.mnuEditExpandLad, Me.ToolStripSeparator34, Me.mnuEditToggleContact, Me.ToolStripSeparator9, Me.mnuEditJump, Me.ToolStripSeparator10, Me.mnuEditFind, Me.mnuEditFindNext, Me.mnuEditFindAndReplace})
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdit.MergeIndex = 1
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Tag = "Edit"
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Image = CType(resources.GetObject("mnuEditUndo.Image"), System.Drawing.Image)
        Me.mnuEditUndo.Name = "mnuEditUndo"
        Me.mnuEditUndo.ShortcutKeyDisplayString = "Ctrl+Z"
        Me.mnuEditUndo.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditUndo.Tag = "Undo"
        Me.mnuEditUndo.Text = "Undo"
        '
        'mnuEditRedo
        '
        Me.mnuEditRedo.Image = CType(resources.GetObject("mnuEditRedo.Image"), System.Drawing.Image)
        Me.mnuEditRedo.Name = "mnuEditRedo"
        Me.mnuEditRedo.ShortcutKeyDisplayString = "Ctrl+Y"
        Me.mnuEditRedo.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditRedo.Tag = "Redo"
        Me.mnuEditRedo.Text = "Redo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Image = CType(resources.GetObject("mnuEditCut.Image"), System.Drawing.Image)
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeyDisplayString = "Ctrl+X"
        Me.mnuEditCut.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditCut.Tag = "Cut"
        Me.mnuEditCut.Text = "Cut"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Image = CType(resources.GetObject("mnuEditCopy.Image"), System.Drawing.Image)
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditCopy.Tag = "Copy"
        Me.mnuEditCopy.Text = "Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Image = CType(resources.GetObject("mnuEditPaste.Image"), System.Drawing.Image)
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeyDisplayString = "Ctrl+V"
        Me.mnuEditPaste.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditPaste.Tag = "Paste"
        Me.mnuEditPaste.Text = "Paste"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditInsertLine
        '
        Me.mnuEditInsertLine.Image = CType(resources.GetObject("mnuEditInsertLine.Image"), System.Drawing.Image)
        Me.mnuEditInsertLine.Name = "mnuEditInsertLine"
        Me.mnuEditInsertLine.ShortcutKeyDisplayString = "Shift+Ins"
        Me.mnuEditInsertLine.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditInsertLine.Tag = "Insert Line"
        Me.mnuEditInsertLine.Text = "Insert Line"
        '
        'mnuEditDeleteLine
        '
        Me.mnuEditDeleteLine.Image = CType(resources.GetObject("mnuEditDeleteLine.Image"), System.Drawing.Image)
        Me.mnuEditDeleteLine.Name = "mnuEditDeleteLine"
        Me.mnuEditDeleteLine.ShortcutKeyDisplayString = "Shift+Del"
        Me.mnuEditDeleteLine.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditDeleteLine.Tag = "Delete Line"
        Me.mnuEditDeleteLine.Text = "Delete Line"
        '
        'mnuEditClear
        '
        Me.mnuEditClear.Image = CType(resources.GetObject("mnuEditClear.Image"), System.Drawing.Image)
        Me.mnuEditClear.Name = "mnuEditClear"
        Me.mnuEditClear.ShortcutKeyDisplayString = "Del"
        Me.mnuEditClear.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditClear.Tag = "Clear"
        Me.mnuEditClear.Text = "Clear"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditSelectAll.Tag = "Select All"
        Me.mnuEditSelectAll.Text = "Select All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditInsertLineComment
        '
        Me.mnuEditInsertLineComment.Name = "mnuEditInsertLineComment"
        Me.mnuEditInsertLineComment.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditInsertLineComment.Tag = "Insert Comment"
        Me.mnuEditInsertLineComment.Text = "Insert Comment"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditExpandLad
        '
        Me.mnuEditExpandLad.Name = "mnuEditExpandLad"
        Me.mnuEditExpandLad.ShortcutKeyDisplayString = "Ctrl+Shift+Ins"
        Me.mnuEditExpandLad.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditExpandLad.Tag = "Expand Ladder"
        Me.mnuEditExpandLad.Text = "Expand Ladder"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditToggleContact
        '
        Me.mnuEditToggleContact.Name = "mnuEditToggleContact"
        Me.mnuEditToggleContact.ShortcutKeyDisplayString = "Ctrl+T"
        Me.mnuEditToggleContact.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditToggleContact.Tag = "Toggle contact type"
        Me.mnuEditToggleContact.Text = "Toggle contact type"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditJump
        '
        Me.mnuEditJump.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditJumpLineNo, Me.mnuEditJumpTop, Me.mnuEditJumpBottom, Me.mnuEditJumpBeginingofLine, Me.mnuEditJumpEndOfLine, Me.mnuEditJumpPreviesBlock, Me.mnuEditJumpNextBlock})
        Me.mnuEditJump.Name = "mnuEditJump"
        Me.mnuEditJump.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditJump.Tag = "Jump"
        Me.mnuEditJump.Text = "Jump"
        '
        'mnuEditJumpLineNo
        '
        Me.mnuEditJumpLineNo.Name = "mnuEditJumpLineNo"
        Me.mnuEditJumpLineNo.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpLineNo.Tag = "Line Number"
        Me.mnuEditJumpLineNo.Text = "Line Number"
        '
        'mnuEditJumpTop
        '
        Me.mnuEditJumpTop.Image = CType(resources.GetObject("mnuEditJumpTop.Image"), System.Drawing.Image)
        Me.mnuEditJumpTop.Name = "mnuEditJumpTop"
        Me.mnuEditJumpTop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Home), System.Windows.Forms.Keys)
        Me.mnuEditJumpTop.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpTop.Tag = "Top"
        Me.mnuEditJumpTop.Text = "Top"
        '
        'mnuEditJumpBottom
        '
        Me.mnuEditJumpBottom.Image = CType(resources.GetObject("mnuEditJumpBottom.Image"), System.Drawing.Image)
        Me.mnuEditJumpBottom.Name = "mnuEditJumpBottom"
        Me.mnuEditJumpBottom.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.End), System.Windows.Forms.Keys)
        Me.mnuEditJumpBottom.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpBottom.Tag = "Bottom"
        Me.mnuEditJumpBottom.Text = "Bottom"
        '
        'mnuEditJumpBeginingofLine
        '
        Me.mnuEditJumpBeginingofLine.Image = CType(resources.GetObject("mnuEditJumpBeginingofLine.Image"), System.Drawing.Image)
        Me.mnuEditJumpBeginingofLine.Name = "mnuEditJumpBeginingofLine"
        Me.mnuEditJumpBeginingofLine.ShortcutKeyDisplayString = "Home"
        Me.mnuEditJumpBeginingofLine.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpBeginingofLine.Tag = "Beginning Of Line"
        Me.mnuEditJumpBeginingofLine.Text = "Beginning Of Line"
        '
        'mnuEditJumpEndOfLine
        '
        Me.mnuEditJumpEndOfLine.Image = CType(resources.GetObject("mnuEditJumpEndOfLine.Image"), System.Drawing.Image)
        Me.mnuEditJumpEndOfLine.Name = "mnuEditJumpEndOfLine"
        Me.mnuEditJumpEndOfLine.ShortcutKeyDisplayString = "End"
        Me.mnuEditJumpEndOfLine.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpEndOfLine.Tag = "End Of Line"
        Me.mnuEditJumpEndOfLine.Text = "End Of Line"
        '
        'mnuEditJumpPreviesBlock
        '
        Me.mnuEditJumpPreviesBlock.Name = "mnuEditJumpPreviesBlock"
        Me.mnuEditJumpPreviesBlock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnuEditJumpPreviesBlock.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpPreviesBlock.Tag = "Previes Block"
        Me.mnuEditJumpPreviesBlock.Text = "Previes Block"
        '
        'mnuEditJumpNextBlock
        '
        Me.mnuEditJumpNextBlock.Name = "mnuEditJumpNextBlock"
        Me.mnuEditJumpNextBlock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnuEditJumpNextBlock.Size = New System.Drawing.Size(209, 22)
        Me.mnuEditJumpNextBlock.Tag = "Next Block"
        Me.mnuEditJumpNextBlock.Text = "Next Block"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(229, 6)
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Image = CType(resources.GetObject("mnuEditFind.Image"), System.Drawing.Image)
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeyDisplayString = "Ctrl+F"
        Me.mnuEditFind.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditFind.Tag = "Find"
        Me.mnuEditFind.Text = "Find"
        '
        'mnuEditFindNext
        '
        Me.mnuEditFindNext.Image = CType(resources.GetObject("mnuEditFindNext.Image"), System.Drawing.Image)
        Me.mnuEditFindNext.Name = "mnuEditFindNext"
        Me.mnuEditFindNext.ShortcutKeyDisplayString = "F3"
        Me.mnuEditFindNext.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditFindNext.Tag = "Find Next"
        Me.mnuEditFindNext.Text = "Find Next"
        '
        'mnuEditFindAndReplace
        '
        Me.mnuEditFindAndReplace.Name = "mnuEditFindAndReplace"
        Me.mnuEditFindAndReplace.ShortcutKeyDisplayString = "Ctrl+H"
        Me.mnuEditFindAndReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuEditFindAndReplace.Size = New System.Drawing.Size(232, 22)
        Me.mnuEditFindAndReplace.Tag = "Find And Replace"
        Me.mnuEditFindAndReplace.Text = "Find And Replace"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbar, Me.mnuViewStatusbar, Me.ToolStripSeparator11, Me.mnuViewProjectWindow, Me.mnuViewPropertyWindow, Me.mnuViewInfoWindow, Me.ToolStripSeparator12, Me.mnuViewShowIoWindow, Me.mnuViewShowComments, Me.mnuViewShowPopupComments, Me.ToolStripSeparator13, Me.mnuViewZoomIn, Me.mnuViewZoomOut, Me.mnuViewMasterPhoneBook})
        Me.mnuView.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.mnuView.MergeIndex = 2
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Tag = "View"
        Me.mnuView.Text = "View"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbarStandardToolbar, Me.mnuViewToolbarCompileToolbar, Me.mnuViewToolbarDebugToolbar, Me.mnuViewToolbarGSMToolbar})
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewToolbar.Tag = "Toolbar"
        Me.mnuViewToolbar.Text = "Toolbar"
        '
        'mnuViewToolbarStandardToolbar
        '
        Me.mnuViewToolbarStandardToolbar.Checked = True
        Me.mnuViewToolbarStandardToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewToolbarStandardToolbar.Name = "mnuViewToolbarStandardToolbar"
        Me.mnuViewToolbarStandardToolbar.Size = New System.Drawing.Size(165, 22)
        Me.mnuViewToolbarStandardToolbar.Tag = "Standard Toolbar"
        Me.mnuViewToolbarStandardToolbar.Text = "Standard Toolbar"
        '
        'mnuViewToolbarCompileToolbar
        '
        Me.mnuViewToolbarCompileToolbar.Name = "mnuViewToolbarCompileToolbar"
        Me.mnuViewToolbarCompileToolbar.Size = New System.Drawing.Size(165, 22)
        Me.mnuViewToolbarCompileToolbar.Tag = "Compile Toolbar"
        Me.mnuViewToolbarCompileToolbar.Text = "Compile Toolbar"
        '
        'mnuViewToolbarDebugToolbar
        '
        Me.mnuViewToolbarDebugToolbar.Name = "mnuViewToolbarDebugToolbar"
        Me.mnuViewToolbarDebugToolbar.Size = New System.Drawing.Size(165, 22)
        Me.mnuViewToolbarDebugToolbar.Tag = "Debug Toolbar"
        Me.mnuViewToolbarDebugToolbar.Text = "Debug Toolbar"
        '
        'mnuViewToolbarGSMToolbar
        '
        Me.mnuViewToolbarGSMToolbar.Name = "mnuViewToolbarGSMToolbar"
        Me.mnuViewToolbarGSMToolbar.Size = New System.Drawing.Size(165, 22)
        Me.mnuViewToolbarGSMToolbar.Tag = "GSM Toolbar"
        Me.mnuViewToolbarGSMToolbar.Text = "GSM Toolbar"
        '
        'mnuViewStatusbar
        '
        Me.mnuViewStatusbar.Checked = True
        Me.mnuViewStatusbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewStatusbar.Name = "mnuViewStatusbar"
        Me.mnuViewStatusbar.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewStatusbar.Tag = "Statusbar"
        Me.mnuViewStatusbar.Text = "Statusbar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(200, 6)
        '
        'mnuViewProjectWindow
        '
        Me.mnuViewProjectWindow.Checked = True
        Me.mnuViewProjectWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewProjectWindow.Name = "mnuViewProjectWindow"
        Me.mnuViewProjectWindow.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewProjectWindow.Tag = "Project Panel Window"
        Me.mnuViewProjectWindow.Text = "Project Window"
        '
        'mnuViewPropertyWindow
        '
        Me.mnuViewPropertyWindow.Checked = True
        Me.mnuViewPropertyWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewPropertyWindow.Name = "mnuViewPropertyWindow"
        Me.mnuViewPropertyWindow.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewPropertyWindow.Tag = "Property Window"
        Me.mnuViewPropertyWindow.Text = "Property Window"
        '
        'mnuViewInfoWindow
        '
        Me.mnuViewInfoWindow.Checked = True
        Me.mnuViewInfoWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewInfoWindow.Name = "mnuViewInfoWindow"
        Me.mnuViewInfoWindow.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewInfoWindow.Tag = "Information Window"
        Me.mnuViewInfoWindow.Text = "Information Window"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(200, 6)
        '
        'mnuViewShowIoWindow
        '
        Me.mnuViewShowIoWindow.Checked = True
        Me.mnuViewShowIoWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewShowIoWindow.Name = "mnuViewShowIoWindow"
        Me.mnuViewShowIoWindow.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewShowIoWindow.Tag = "IO Window"
        Me.mnuViewShowIoWindow.Text = "IO Window"
        '
        'mnuViewShowComments
        '
        Me.mnuViewShowComments.Name = "mnuViewShowComments"
        Me.mnuViewShowComments.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewShowComments.Tag = "Show Comments"
        Me.mnuViewShowComments.Text = "Show Comments"
        '
        'mnuViewShowPopupComments
        '
        Me.mnuViewShowPopupComments.Name = "mnuViewShowPopupComments"
        Me.mnuViewShowPopupComments.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewShowPopupComments.Tag = "Show Popup Comments"
        Me.mnuViewShowPopupComments.Text = "Show Popup Comments"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(200, 6)
        '
        'mnuViewZoomIn
        '
        Me.mnuViewZoomIn.Image = CType(resources.GetObject("mnuViewZoomIn.Image"), System.Drawing.Image)
        Me.mnuViewZoomIn.Name = "mnuViewZoomIn"
        Me.mnuViewZoomIn.ShortcutKeyDisplayString = "Ctrl+Plus"
        Me.mnuViewZoomIn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Oemplus), System.Windows.Forms.Keys)
        Me.mnuViewZoomIn.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewZoomIn.Tag = "Zoom In"
        Me.mnuViewZoomIn.Text = "Zoom In"
        '
        'mnuViewZoomOut
        '
        Me.mnuViewZoomOut.Image = CType(resources.GetObject("mnuViewZoomOut.Image"), System.Drawing.Image)
        Me.mnuViewZoomOut.Name = "mnuViewZoomOut"
        Me.mnuViewZoomOut.ShortcutKeyDisplayString = "Ctrl+Minus"
        Me.mnuViewZoomOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.OemMinus), System.Windows.Forms.Keys)
        Me.mnuViewZoomOut.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewZoomOut.Tag = "Zoom Out"
        Me.mnuViewZoomOut.Text = "Zoom Out"
        '
        'mnuViewMasterPhoneBook
        '
        Me.mnuViewMasterPhoneBook.Checked = True
        Me.mnuViewMasterPhoneBook.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewMasterPhoneBook.Name = "mnuViewMasterPhoneBook"
        Me.mnuViewMasterPhoneBook.Size = New System.Drawing.Size(203, 22)
        Me.mnuViewMasterPhoneBook.Tag = "Master Phone Book"
        Me.mnuViewMasterPhoneBook.Text = "Master Phone Book"
        Me.mnuViewMasterPhoneBook.Visible = False
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsCompile, Me.ToolStripSeparator14, Me.mnuToolsTransfer, Me.ToolStripSeparator16, Me.mnuToolsClockSettings, Me.mnuToolsComSetup, Me.ToolStripSeparator18, Me.mnuToolsPasswordSettings, Me.mnuToolsRetainSFBSetValue})
        Me.mnuTools.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.mnuTools.MergeIndex = 3
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Tag = "Tools"
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsCompile
        '
        Me.mnuToolsCompile.Image = CType(resources.GetObject("mnuToolsCompile.Image"), System.Drawing.Image)
        Me.mnuToolsCompile.Name = "mnuToolsCompile"
        Me.mnuToolsCompile.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuToolsCompile.ShowShortcutKeys = False
        Me.mnuToolsCompile.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsCompile.Tag = "Compile"
        Me.mnuToolsCompile.Text = "Compile"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(228, 6)
        '
        'mnuToolsTransfer
        '
        Me.mnuToolsTransfer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsTransferPcToDevice, Me.mnuToolsTransferDeviceToPc, Me.mnuToolsTransferStartDevice, Me.mnuToolsTransferStopDevice, Me.mnuToolUpdateFirware})
        Me.mnuToolsTransfer.Name = "mnuToolsTransfer"
        Me.mnuToolsTransfer.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsTransfer.Tag = "Transfer"
        Me.mnuToolsTransfer.Text = "Transfer"
        '
        'mnuToolsTransferPcToDevice
        '
        Me.mnuToolsTransferPcToDevice.Image = CType(resources.GetObject("mnuToolsTransferPcToDevice.Image"), System.Drawing.Image)
        Me.mnuToolsTransferPcToDevice.Name = "mnuToolsTransferPcToDevice"
        Me.mnuToolsTransferPcToDevice.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuToolsTransferPcToDevice.Size = New System.Drawing.Size(183, 22)
        Me.mnuToolsTransferPcToDevice.Tag = "PC to Device"
        Me.mnuToolsTransferPcToDevice.Text = "PC to Device"
        '
        'mnuToolsTransferDeviceToPc
        '
        Me.mnuToolsTransferDeviceToPc.Image = CType(resources.GetObject("mnuToolsTransferDeviceToPc.Image"), System.Drawing.Image)
        Me.mnuToolsTransferDeviceToPc.Name = "mnuToolsTransferDeviceToPc"
        Me.mnuToolsTransferDeviceToPc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuToolsTransferDeviceToPc.Size = New System.Drawing.Size(183, 22)
        Me.mnuToolsTransferDeviceToPc.Tag = "Device to PC"
        Me.mnuToolsTransferDeviceToPc.Text = "Device to PC"
        '
        'mnuToolsTransferStartDevice
        '
        Me.mnuToolsTransferStartDevice.Image = CType(resources.GetObject("mnuToolsTransferStartDevice.Image"), System.Drawing.Image)
        Me.mnuToolsTransferStartDevice.Name = "mnuToolsTransferStartDevice"
        Me.mnuToolsTransferStartDevice.Size = New System.Drawing.Size(183, 22)
        Me.mnuToolsTransferStartDevice.Tag = "Start Device"
        Me.mnuToolsTransferStartDevice.Text = "Start Device"
        '
        'mnuToolsTransferStopDevice
        '
        Me.mnuToolsTransferStopDevice.Image = CType(resources.GetObject("mnuToolsTransferStopDevice.Image"), System.Drawing.Image)
        Me.mnuToolsTransferStopDevice.Name = "mnuToolsTransferStopDevice"
        Me.mnuToolsTransferStopDevice.Size = New System.Drawing.Size(183, 22)
        Me.mnuToolsTransferStopDevice.Tag = "Stop Device"
        Me.mnuToolsTransferStopDevice.Text = "Stop Device"
        '
        'mnuToolUpdateFirware
        '
        Me.mnuToolUpdateFirware.Name = "mnuToolUpdateFirware"
        Me.mnuToolUpdateFirware.Size = New System.Drawing.Size(183, 22)
        Me.mnuToolUpdateFirware.Tag = "Update Firmware"
        Me.mnuToolUpdateFirware.Text = "Update Firmware"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(228, 6)
        '
        'mnuToolsClockSettings
        '
        Me.mnuToolsClockSettings.Image = CType(resources.GetObject("mnuToolsClockSettings.Image"), System.Drawing.Image)
        Me.mnuToolsClockSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuToolsClockSettings.Name = "mnuToolsClockSettings"
        Me.mnuToolsClockSettings.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsClockSettings.Tag = "C&lock Settings"
        Me.mnuToolsClockSettings.Text = "Clock Settings"
        '
        'mnuToolsComSetup
        '
        Me.mnuToolsComSetup.Name = "mnuToolsComSetup"
        Me.mnuToolsComSetup.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsComSetup.Tag = "Communication &Port Settings"
        Me.mnuToolsComSetup.Text = "Communication Port Settings"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(228, 6)
        '
        'mnuToolsPasswordSettings
        '
        Me.mnuToolsPasswordSettings.Name = "mnuToolsPasswordSettings"
        Me.mnuToolsPasswordSettings.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsPasswordSettings.Tag = "Password &Settings"
        Me.mnuToolsPasswordSettings.Text = "Password Settings"
        '
        'mnuToolsRetainSFBSetValue
        '
        Me.mnuToolsRetainSFBSetValue.CheckOnClick = True
        Me.mnuToolsRetainSFBSetValue.Name = "mnuToolsRetainSFBSetValue"
        Me.mnuToolsRetainSFBSetValue.Size = New System.Drawing.Size(231, 22)
        Me.mnuToolsRetainSFBSetValue.Tag = "&Retain SFB Set Value"
        Me.mnuToolsRetainSFBSetValue.Text = "Retain SFB Set Value"
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDebugOnlineOffLine, Me.mnuDebugContineousScan, Me.mnuDebugSingleScan, Me.mnuDbgStopScan, Me.ToolStripSeparator19, Me.mnuDbgScanTime, Me.mnuDbgResetScantime, Me.mnuDbgDeviceInfo, Me.ToolStripSeparator21, Me.mnuExecuteAddWatch})
        Me.mnuDebug.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.mnuDebug.MergeIndex = 4
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Size = New System.Drawing.Size(54, 20)
        Me.mnuDebug.Tag = "Debug"
        Me.mnuDebug.Text = "Debug"
        '
        'mnuDebugOnlineOffLine
        '
        Me.mnuDebugOnlineOffLine.Image = CType(resources.GetObject("mnuDebugOnlineOffLine.Image"), System.Drawing.Image)
        Me.mnuDebugOnlineOffLine.Name = "mnuDebugOnlineOffLine"
        Me.mnuDebugOnlineOffLine.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuDebugOnlineOffLine.Size = New System.Drawing.Size(186, 22)
        Me.mnuDebugOnlineOffLine.Tag = "OffLine"
        Me.mnuDebugOnlineOffLine.Text = "Off-Line"
        '
        'mnuDebugContineousScan
        '
        Me.mnuDebugContineousScan.Image = CType(resources.GetObject("mnuDebugContineousScan.Image"), System.Drawing.Image)
        Me.mnuDebugContineousScan.Name = "mnuDebugContineousScan"
        Me.mnuDebugContineousScan.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuDebugContineousScan.Size = New System.Drawing.Size(186, 22)
        Me.mnuDebugContineousScan.Tag = "Contineous Scan"
        Me.mnuDebugContineousScan.Text = "Contenuous Scan"
        '
        'mnuDebugSingleScan
        '
        Me.mnuDebugSingleScan.Image = CType(resources.GetObject("mnuDebugSingleScan.Image"), System.Drawing.Image)
        Me.mnuDebugSingleScan.Name = "mnuDebugSingleScan"
        Me.mnuDebugSingleScan.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuDebugSingleScan.Size = New System.Drawing.Size(186, 22)
        Me.mnuDebugSingleScan.Tag = "Single Scan"
        Me.mnuDebugSingleScan.Text = "Single Scan"
        '
        'mnuDbgStopScan
        '
        Me.mnuDbgStopScan.Enabled = False
        Me.mnuDbgStopScan.Image = CType(resources.GetObject("mnuDbgStopScan.Image"), System.Drawing.Image)
        Me.mnuDbgStopScan.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuDbgStopScan.Name = "mnuDbgStopScan"
        Me.mnuDbgStopScan.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mnuDbgStopScan.Size = New System.Drawing.Size(186, 22)
        Me.mnuDbgStopScan.Tag = "Stop"
        Me.mnuDbgStopScan.Text = "Stop"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(183, 6)
        '
        'mnuDbgScanTime
        '
        Me.mnuDbgScanTime.Name = "mnuDbgScanTime"
        Me.mnuDbgScanTime.Size = New System.Drawing.Size(186, 22)
        Me.mnuDbgScanTime.Tag = "Scan Time"
        Me.mnuDbgScanTime.Text = "Scan Time"
        '
        'mnuDbgResetScantime
        '
        Me.mnuDbgResetScantime.Name = "mnuDbgResetScantime"
        Me.mnuDbgResetScantime.Size = New System.Drawing.Size(186, 22)
        Me.mnuDbgResetScantime.Tag = "Reset Scan Time"
        Me.mnuDbgResetScantime.Text = "Reset Scan Time"
        '
        'mnuDbgDeviceInfo
        '
        Me.mnuDbgDeviceInfo.Name = "mnuDbgDeviceInfo"
        Me.mnuDbgDeviceInfo.Size = New System.Drawing.Size(186, 22)
        Me.mnuDbgDeviceInfo.Tag = "Device Info"
        Me.mnuDbgDeviceInfo.Text = "&Device Info"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(183, 6)
        '
        'mnuExecuteAddWatch
        '
        Me.mnuExecuteAddWatch.Name = "mnuExecuteAddWatch"
        Me.mnuExecuteAddWatch.Size = New System.Drawing.Size(186, 22)
        Me.mnuExecuteAddWatch.Tag = "Add Watch"
        Me.mnuExecuteAddWatch.Text = "Add Watch"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContent, Me.ToolStripSeparator24, Me.mnuHelpAbout})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.mnuHelp.MergeIndex = 8
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Tag = "Help"
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContent
        '
        Me.mnuHelpContent.Image = CType(resources.GetObject("mnuHelpContent.Image"), System.Drawing.Image)
        Me.mnuHelpContent.Name = "mnuHelpContent"
        Me.mnuHelpContent.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuHelpContent.Size = New System.Drawing.Size(163, 22)
        Me.mnuHelpContent.Tag = "Content"
        Me.mnuHelpContent.Text = "Content"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(160, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(163, 22)
        Me.mnuHelpAbout.Tag = "About"
        Me.mnuHelpAbout.Text = "About"
        '
        'mnuPass
        '
        Me.mnuPass.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuPass.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuPass.Image = CType(resources.GetObject("mnuPass.Image"), System.Drawing.Image)
        Me.mnuPass.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.mnuPass.Name = "mnuPass"
        Me.mnuPass.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuPass.ShowShortcutKeys = False
        Me.mnuPass.Size = New System.Drawing.Size(20, 20)
        Me.mnuPass.Tag = "P"
        Me.mnuPass.Visible = False
        '
        'ctxtMnu
        '
        Me.ctxtMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxtmnuProperties, Me.ToolStripSeparator26, Me.ctxtmnuPointer, Me.ctxtmnuConnect, Me.ctxtmnuDelConnTool, Me.ToolStripSeparator28, Me.ctxtmnuUndo, Me.ctxtmnuRedo, Me.ToolStripSeparator29, Me.ctxtmnuCut, Me.ctxtmnuCopy, Me.ctxtmnuPaste, Me.ToolStripSeparator23, Me.ctxtmnuInsert, Me.ctxtmnuDelete, Me.ctxtmnuClear, Me.ToolStripSeparator27, Me.ctxtmnuSelectAll, Me.ToolStripSeparator32, Me.ctxtmnuInsertComment, Me.ToolStripSeparator25, Me.ctxtmnuExpandLad, Me.ToolStripSeparator6, Me.ctxtmnuToggleContact, Me.ToolStripSeparator33, Me.ctxtmnuFind, Me.ToolStripSeparator20, Me.ctxtmnuAddWatch, Me.ctxtmnuHelp})
        Me.ctxtMnu.Name = "ctxtMnu"
        Me.ctxtMnu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ctxtMnu.ShowCheckMargin = True
        Me.ctxtMnu.Size = New System.Drawing.Size(258, 482)
        '
        'ctxtmnuProperties
        '
        Me.ctxtmnuProperties.Image = CType(resources.GetObject("ctxtmnuProperties.Image"), System.Drawing.Image)
        Me.ctxtmnuProperties.Name = "ctxtmnuProperties"
        Me.ctxtmnuProperties.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.ctxtmnuProperties.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuProperties.Tag = "Properties"
        Me.ctxtmnuProperties.Text = "Properties"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuPointer
        '
        Me.ctxtmnuPointer.Checked = True
        Me.ctxtmnuPointer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ctxtmnuPointer.Image = CType(resources.GetObject("ctxtmnuPointer.Image"), System.Drawing.Image)
        Me.ctxtmnuPointer.Name = "ctxtmnuPointer"
        Me.ctxtmnuPointer.ShortcutKeyDisplayString = "Esc"
        Me.ctxtmnuPointer.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuPointer.Tag = "Pointer"
        Me.ctxtmnuPointer.Text = "Pointer"
        '
        'ctxtmnuConnect
        '
        Me.ctxtmnuConnect.Image = CType(resources.GetObject("ctxtmnuConnect.Image"), System.Drawing.Image)
        Me.ctxtmnuConnect.Name = "ctxtmnuConnect"
        Me.ctxtmnuConnect.ShortcutKeyDisplayString = "W"
        Me.ctxtmnuConnect.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuConnect.Tag = "Connect"
        Me.ctxtmnuConnect.Text = "Connect"
        '
        'ctxtmnuDelConnTool
        '
        Me.ctxtmnuDelConnTool.Name = "ctxtmnuDelConnTool"
        Me.ctxtmnuDelConnTool.ShortcutKeyDisplayString = "E"
        Me.ctxtmnuDelConnTool.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuDelConnTool.Tag = "Delete Connection"
        Me.ctxtmnuDelConnTool.Text = "Delete Connection"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuUndo
        '
        Me.ctxtmnuUndo.Image = CType(resources.GetObject("ctxtmnuUndo.Image"), System.Drawing.Image)
        Me.ctxtmnuUndo.Name = "ctxtmnuUndo"
        Me.ctxtmnuUndo.ShortcutKeyDisplayString = "Ctrl+Z"
        Me.ctxtmnuUndo.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuUndo.Tag = "Undo"
        Me.ctxtmnuUndo.Text = "Undo"
        '
        'ctxtmnuRedo
        '
        Me.ctxtmnuRedo.Image = CType(resources.GetObject("ctxtmnuRedo.Image"), System.Drawing.Image)
        Me.ctxtmnuRedo.Name = "ctxtmnuRedo"
        Me.ctxtmnuRedo.ShortcutKeyDisplayString = "Ctrl+Y"
        Me.ctxtmnuRedo.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuRedo.Tag = "Redo"
        Me.ctxtmnuRedo.Text = "Redo"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuCut
        '
        Me.ctxtmnuCut.Image = CType(resources.GetObject("ctxtmnuCut.Image"), System.Drawing.Image)
        Me.ctxtmnuCut.Name = "ctxtmnuCut"
        Me.ctxtmnuCut.ShortcutKeyDisplayString = "Ctrl+X"
        Me.ctxtmnuCut.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuCut.Tag = "Cut"
        Me.ctxtmnuCut.Text = "Cut"
        '
        'ctxtmnuCopy
        '
        Me.ctxtmnuCopy.Image = CType(resources.GetObject("ctxtmnuCopy.Image"), System.Drawing.Image)
        Me.ctxtmnuCopy.Name = "ctxtmnuCopy"
        Me.ctxtmnuCopy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.ctxtmnuCopy.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuCopy.Tag = "Copy"
        Me.ctxtmnuCopy.Text = "Copy"
        '
        'ctxtmnuPaste
        '
        Me.ctxtmnuPaste.Image = CType(resources.GetObject("ctxtmnuPaste.Image"), System.Drawing.Image)
        Me.ctxtmnuPaste.Name = "ctxtmnuPaste"
        Me.ctxtmnuPaste.ShortcutKeyDisplayString = "Ctrl+V"
        Me.ctxtmnuPaste.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuPaste.Tag = "Paste"
        Me.ctxtmnuPaste.Text = "Paste"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuInsert
        '
        Me.ctxtmnuInsert.Image = CType(resources.GetObject("ctxtmnuInsert.Image"), System.Drawing.Image)
        Me.ctxtmnuInsert.Name = "ctxtmnuInsert"
        Me.ctxtmnuInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.ctxtmnuInsert.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuInsert.Tag = "Insert Line"
        Me.ctxtmnuInsert.Text = "Insert Lines"
        '
        'ctxtmnuDelete
        '
        Me.ctxtmnuDelete.Image = CType(resources.GetObject("ctxtmnuDelete.Image"), System.Drawing.Image)
        Me.ctxtmnuDelete.Name = "ctxtmnuDelete"
        Me.ctxtmnuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.ctxtmnuDelete.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuDelete.Tag = "Delete Line"
        Me.ctxtmnuDelete.Text = "Delete Lines"
        '
        'ctxtmnuClear
        '
        Me.ctxtmnuClear.Image = CType(resources.GetObject("ctxtmnuClear.Image"), System.Drawing.Image)
        Me.ctxtmnuClear.Name = "ctxtmnuClear"
        Me.ctxtmnuClear.ShortcutKeyDisplayString = "Del"
        Me.ctxtmnuClear.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuClear.Tag = "Clear"
        Me.ctxtmnuClear.Text = "Clear"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuSelectAll
        '
        Me.ctxtmnuSelectAll.Name = "ctxtmnuSelectAll"
        Me.ctxtmnuSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.ctxtmnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ctxtmnuSelectAll.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuSelectAll.Tag = "Select All"
        Me.ctxtmnuSelectAll.Text = "Select All"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuInsertComment
        '
        Me.ctxtmnuInsertComment.Name = "ctxtmnuInsertComment"
        Me.ctxtmnuInsertComment.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuInsertComment.Tag = "Insert Comment"
        Me.ctxtmnuInsertComment.Text = "Insert Comment"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuExpandLad
        '
        Me.ctxtmnuExpandLad.Name = "ctxtmnuExpandLad"
        Me.ctxtmnuExpandLad.ShortcutKeyDisplayString = "Ctrl+Shift+Ins"
        Me.ctxtmnuExpandLad.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuExpandLad.Tag = "Expand Ladder"
        Me.ctxtmnuExpandLad.Text = "Expand Ladder "
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuToggleContact
        '
        Me.ctxtmnuToggleContact.Name = "ctxtmnuToggleContact"
        Me.ctxtmnuToggleContact.ShortcutKeyDisplayString = "Ctrl+T"
        Me.ctxtmnuToggleContact.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuToggleContact.Tag = "Toggle contact type"
        Me.ctxtmnuToggleContact.Text = "Toggle contact type"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuFind
        '
        Me.ctxtmnuFind.Image = CType(resources.GetObject("ctxtmnuFind.Image"), System.Drawing.Image)
        Me.ctxtmnuFind.Name = "ctxtmnuFind"
        Me.ctxtmnuFind.ShortcutKeyDisplayString = "Ctrl+F"
        Me.ctxtmnuFind.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuFind.Tag = "Find"
        Me.ctxtmnuFind.Text = "Find"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(254, 6)
        '
        'ctxtmnuAddWatch
        '
        Me.ctxtmnuAddWatch.Name = "ctxtmnuAddWatch"
        Me.ctxtmnuAddWatch.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuAddWatch.Tag = "Add Watch"
        Me.ctxtmnuAddWatch.Text = "Add Watch"
        '
        'ctxtmnuHelp
        '
        Me.ctxtmnuHelp.Name = "ctxtmnuHelp"
        Me.ctxtmnuHelp.Size = New System.Drawing.Size(257, 22)
        Me.ctxtmnuHelp.Tag = "Help"
        Me.ctxtmnuHelp.Text = "Help"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'hsbDrawLad
        '
        Me.hsbDrawLad.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.hsbDrawLad.Location = New System.Drawing.Point(0, 681)
        Me.hsbDrawLad.Name = "hsbDrawLad"
        Me.hsbDrawLad.Size = New System.Drawing.Size(810, 17)
        Me.hsbDrawLad.TabIndex = 2
        '
        'vsbDrawLad
        '
        Me.vsbDrawLad.Dock = System.Windows.Forms.DockStyle.Right
        Me.vsbDrawLad.Location = New System.Drawing.Point(810, 0)
        Me.vsbDrawLad.Name = "vsbDrawLad"
        Me.vsbDrawLad.Size = New System.Drawing.Size(17, 698)
        Me.vsbDrawLad.TabIndex = 3
        '
        'ttIndicator
        '
        Me.ttIndicator.AutomaticDelay = 50
        Me.ttIndicator.AutoPopDelay = 5000
        Me.ttIndicator.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ttIndicator.InitialDelay = 50
        Me.ttIndicator.ReshowDelay = 10
        Me.ttIndicator.ShowAlways = True
        Me.ttIndicator.StripAmpersands = True
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'picDrawLadder
        '
        Me.picDrawLadder.AllowDrop = True
        Me.picDrawLadder.BackColor = System.Drawing.SystemColors.Control
        Me.picDrawLadder.ContextMenuStrip = Me.ctxtMnu
        Me.picDrawLadder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picDrawLadder.Location = New System.Drawing.Point(0, 0)
        Me.picDrawLadder.Name = "picDrawLadder"
        Me.picDrawLadder.Size = New System.Drawing.Size(810, 681)
        Me.picDrawLadder.TabIndex = 1
        Me.picDrawLadder.TabStop = False
        '
        'frmDrawLadder
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = False
        Me.ClientSize = New System.Drawing.Size(827, 698)
        Me.ControlBox = False
        Me.Controls.Add(Me.picDrawLadder)
        Me.Controls.Add(Me.hsbDrawLad)
        Me.Controls.Add(Me.vsbDrawLad)
        Me.Controls.Add(Me.MdiChildMenuBar)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MdiChildMenuBar
        Me.Name = "frmDrawLadder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "BlankSpace"
        Me.MdiChildMenuBar.ResumeLayout(False)
        Me.MdiChildMenuBar.PerformLayout()
        Me.ctxtMnu.ResumeLayout(False)
        CType(Me.picDrawLadder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MdiChildMenuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProjectConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrinterSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditInsertLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDeleteLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditInsertLineComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditExpandLad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditJump As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpLineNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpBeginingofLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpEndOfLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpPreviesBlock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditJumpNextBlock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditFindNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditFindAndReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarStandardToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarCompileToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarDebugToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarGSMToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewStatusbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewProjectWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPropertyWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewInfoWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewShowIoWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewShowComments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewShowPopupComments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewZoomOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMasterPhoneBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsCompile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferPcToDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferDeviceToPc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferStartDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferStopDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolUpdateFirware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsClockSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsComSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsPasswordSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugOnlineOffLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugContineousScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugSingleScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgStopScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDbgScanTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgResetScantime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgDeviceInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExecuteAddWatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuPointer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuDelConnTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuInsertComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuExpandLad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxtmnuAddWatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hsbDrawLad As System.Windows.Forms.HScrollBar
    Friend WithEvents vsbDrawLad As System.Windows.Forms.VScrollBar
    Friend WithEvents ttIndicator As System.Windows.Forms.ToolTip
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
