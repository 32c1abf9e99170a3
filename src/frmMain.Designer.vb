<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlcToolStripContainer = New System.Windows.Forms.ToolStripContentPanel
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.staMenuDescriptionlbl = New System.Windows.Forms.ToolStripStatusLabel
        Me.staMenuModeLbl = New System.Windows.Forms.ToolStripStatusLabel
        Me.staMenuTransferPrg = New System.Windows.Forms.ToolStripProgressBar
        Me.staLadderXYPlotter = New System.Windows.Forms.ToolStripStatusLabel
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog
        Me.DocPrint = New System.Drawing.Printing.PrintDocument
        Me.dlgPageSetup = New System.Windows.Forms.PageSetupDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.hlpHelp = New System.Windows.Forms.HelpProvider
        Me.MasterPhoneBookToolbar = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.DebugToolBar = New System.Windows.Forms.ToolStrip
        Me.tlbOnLineOffLine = New System.Windows.Forms.ToolStripButton
        Me.tlbContScanbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbExeSingleScanbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbStopScanbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbScanTime = New System.Windows.Forms.ToolStripSplitButton
        Me.tlbResetScanTime = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbDeviceInfo = New System.Windows.Forms.ToolStripButton
        Me.CompileToolbar = New System.Windows.Forms.ToolStrip
        Me.tlbCompilebtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbPcToDevicebtn = New System.Windows.Forms.ToolStripButton
        Me.tlbDeviceToPcbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbTransferClockbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbPlcStartbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbPlcStoptbtn = New System.Windows.Forms.ToolStripButton
        Me.StandardToolbar = New System.Windows.Forms.ToolStrip
        Me.tlbNewbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbOpenbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbSavebtn = New System.Windows.Forms.ToolStripButton
        Me.tlbSendbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbPrintbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbPrintPreviewbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbCutbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbCopybtn = New System.Windows.Forms.ToolStripButton
        Me.tlbPastebtn = New System.Windows.Forms.ToolStripButton
        Me.tlbInsertbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbDeletebtn = New System.Windows.Forms.ToolStripButton
        Me.tlbClearbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbUndobtn = New System.Windows.Forms.ToolStripButton
        Me.tlbRedobtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbFindbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbZoomInbtn = New System.Windows.Forms.ToolStripButton
        Me.tlbZoomOutbtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbHelpbtn = New System.Windows.Forms.ToolStripButton
        Me.MdiParentMenuBar = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileRecentFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarStandardToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarCompileToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarDebugToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewToolbarGSMToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewProjectWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewPropertyWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewInfoWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewShowIoWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewShowMasterPhoneBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransfer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferDeviceToPc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferStartDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsTransferStopDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolUpdateFirware = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolsClockSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsComSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgScanTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgResetScantime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDbgDeviceInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.flpMenuToolBar = New System.Windows.Forms.FlowLayoutPanel
        Me.dlgFileSaveBackup = New System.Windows.Forms.SaveFileDialog
        Me.StatusBar.SuspendLayout()
        Me.MasterPhoneBookToolbar.SuspendLayout()
        Me.DebugToolBar.SuspendLayout()
        Me.CompileToolbar.SuspendLayout()
        Me.StandardToolbar.SuspendLayout()
        Me.MdiParentMenuBar.SuspendLayout()
        Me.flpMenuToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(150, 150)
        '
        'tlcToolStripContainer
        '
        Me.tlcToolStripContainer.AutoScroll = True
        Me.tlcToolStripContainer.Size = New System.Drawing.Size(702, 475)
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staMenuDescriptionlbl, Me.staMenuModeLbl, Me.staMenuTransferPrg, Me.staLadderXYPlotter})
        Me.StatusBar.Location = New System.Drawing.Point(0, 595)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusBar.Size = New System.Drawing.Size(1028, 22)
        Me.StatusBar.AutoSize = False
        Me.StatusBar.TabIndex = 13
        Me.StatusBar.Visible = True
        '
        'staMenuDescriptionlbl
        '
        Me.staMenuDescriptionlbl.Name = "staMenuDescriptionlbl"
        Me.staMenuDescriptionlbl.Size = New System.Drawing.Size(0, 17)
        '
        'staMenuModeLbl
        '
        Me.staMenuModeLbl.DoubleClickEnabled = True
        Me.staMenuModeLbl.Name = "staMenuModeLbl"
        Me.staMenuModeLbl.Size = New System.Drawing.Size(1009, 17)
        Me.staMenuModeLbl.Spring = True
        '
        'staMenuTransferPrg
        '
        Me.staMenuTransferPrg.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.staMenuTransferPrg.Name = "staMenuTransferPrg"
        Me.staMenuTransferPrg.Size = New System.Drawing.Size(100, 16)
        Me.staMenuTransferPrg.Visible = False
        '
        'staLadderXYPlotter
        '
        Me.staLadderXYPlotter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.staLadderXYPlotter.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.staLadderXYPlotter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.staLadderXYPlotter.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.staLadderXYPlotter.Name = "staLadderXYPlotter"
        Me.staLadderXYPlotter.Size = New System.Drawing.Size(4, 17)
        '
        'dlgFileOpen
        '
        Me.dlgFileOpen.RestoreDirectory = True
        Me.dlgFileOpen.Title = "Please Select Ladder Application File to Open"
        '
        'dlgFileSave
        '
        Me.dlgFileSave.RestoreDirectory = True
        Me.dlgFileSave.Title = "Please Save Ladder Application File"
        '
        'dlgPageSetup
        '
        Me.dlgPageSetup.Document = Me.DocPrint
        '
        'dlgPrint
        '
        Me.dlgPrint.Document = Me.DocPrint
        Me.dlgPrint.UseEXDialog = True
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Document = Me.DocPrint
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.ShowIcon = False
        Me.dlgPrintPreview.UseAntiAlias = True
        Me.dlgPrintPreview.Visible = False
        '
        'MasterPhoneBookToolbar
        '
        Me.MasterPhoneBookToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2})
        Me.MasterPhoneBookToolbar.Location = New System.Drawing.Point(896, 25)
        Me.MasterPhoneBookToolbar.Name = "MasterPhoneBookToolbar"
        Me.MasterPhoneBookToolbar.Size = New System.Drawing.Size(130, 25)
        Me.MasterPhoneBookToolbar.TabIndex = 10
        Me.MasterPhoneBookToolbar.Tag = "Master Phone Book"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(118, 22)
        Me.ToolStripLabel2.Tag = "Master Phone Book"
        Me.ToolStripLabel2.Text = "Master Phone Book"
        '
        'DebugToolBar
        '
        Me.DebugToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.DebugToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DebugToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbOnLineOffLine, Me.tlbContScanbtn, Me.tlbExeSingleScanbtn, Me.tlbStopScanbtn, Me.ToolStripSeparator8, Me.tlbScanTime, Me.tlbDeviceInfo})
        Me.DebugToolBar.Location = New System.Drawing.Point(630, 25)
        Me.DebugToolBar.Name = "DebugToolBar"
        Me.DebugToolBar.Size = New System.Drawing.Size(266, 25)
        Me.DebugToolBar.TabIndex = 9
        '
        'tlbOnLineOffLine
        '
        Me.tlbOnLineOffLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tlbOnLineOffLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbOnLineOffLine.Enabled = False
        Me.tlbOnLineOffLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlbOnLineOffLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tlbOnLineOffLine.Image = CType(resources.GetObject("tlbOnLineOffLine.Image"), System.Drawing.Image)
        Me.tlbOnLineOffLine.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tlbOnLineOffLine.Name = "tlbOnLineOffLine"
        Me.tlbOnLineOffLine.Size = New System.Drawing.Size(23, 22)
        Me.tlbOnLineOffLine.Tag = "BlankSpace"
        Me.tlbOnLineOffLine.Text = "Off-Line"
        Me.tlbOnLineOffLine.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tlbContScanbtn
        '
        Me.tlbContScanbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbContScanbtn.Enabled = False
        Me.tlbContScanbtn.Image = CType(resources.GetObject("tlbContScanbtn.Image"), System.Drawing.Image)
        Me.tlbContScanbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbContScanbtn.Name = "tlbContScanbtn"
        Me.tlbContScanbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbContScanbtn.Tag = "ContineousScan"
        Me.tlbContScanbtn.Text = "Contineous Scan"
        '
        'tlbExeSingleScanbtn
        '
        Me.tlbExeSingleScanbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbExeSingleScanbtn.Enabled = False
        Me.tlbExeSingleScanbtn.Image = CType(resources.GetObject("tlbExeSingleScanbtn.Image"), System.Drawing.Image)
        Me.tlbExeSingleScanbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbExeSingleScanbtn.Name = "tlbExeSingleScanbtn"
        Me.tlbExeSingleScanbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbExeSingleScanbtn.Tag = "SingleScan"
        Me.tlbExeSingleScanbtn.Text = "Single Scan"
        '
        'tlbStopScanbtn
        '
        Me.tlbStopScanbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbStopScanbtn.Enabled = False
        Me.tlbStopScanbtn.Image = CType(resources.GetObject("tlbStopScanbtn.Image"), System.Drawing.Image)
        Me.tlbStopScanbtn.ImageTransparentColor = System.Drawing.Color.White
        Me.tlbStopScanbtn.Name = "tlbStopScanbtn"
        Me.tlbStopScanbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbStopScanbtn.Tag = "StopLadder"
        Me.tlbStopScanbtn.Text = "Stop"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tlbScanTime
        '
        Me.tlbScanTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlbScanTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbResetScanTime})
        Me.tlbScanTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tlbScanTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tlbScanTime.Image = CType(resources.GetObject("tlbScanTime.Image"), System.Drawing.Image)
        Me.tlbScanTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbScanTime.Name = "tlbScanTime"
        Me.tlbScanTime.Size = New System.Drawing.Size(81, 22)
        Me.tlbScanTime.Tag = "Scan Time"
        Me.tlbScanTime.Text = "Scan Time"
        '
        'tlbResetScanTime
        '
        Me.tlbResetScanTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tlbResetScanTime.Name = "tlbResetScanTime"
        Me.tlbResetScanTime.Size = New System.Drawing.Size(168, 22)
        Me.tlbResetScanTime.Tag = "Reset Scan Time"
        Me.tlbResetScanTime.Text = "Reset Scan Time"
        '
        'tlbDeviceInfo
        '
        Me.tlbDeviceInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlbDeviceInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tlbDeviceInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tlbDeviceInfo.Image = CType(resources.GetObject("tlbDeviceInfo.Image"), System.Drawing.Image)
        Me.tlbDeviceInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbDeviceInfo.Name = "tlbDeviceInfo"
        Me.tlbDeviceInfo.Size = New System.Drawing.Size(75, 22)
        Me.tlbDeviceInfo.Tag = "Device Info"
        Me.tlbDeviceInfo.Text = "Device Info"
        '
        'CompileToolbar
        '
        Me.CompileToolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.CompileToolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CompileToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbCompilebtn, Me.ToolStripSeparator30, Me.tlbPcToDevicebtn, Me.tlbDeviceToPcbtn, Me.ToolStripSeparator4, Me.tlbTransferClockbtn, Me.ToolStripSeparator3, Me.tlbPlcStartbtn, Me.tlbPlcStoptbtn})
        Me.CompileToolbar.Location = New System.Drawing.Point(462, 25)
        Me.CompileToolbar.Name = "CompileToolbar"
        Me.CompileToolbar.Size = New System.Drawing.Size(168, 25)
        Me.CompileToolbar.TabIndex = 8
        '
        'tlbCompilebtn
        '
        Me.tlbCompilebtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbCompilebtn.Enabled = False
        Me.tlbCompilebtn.Image = CType(resources.GetObject("tlbCompilebtn.Image"), System.Drawing.Image)
        Me.tlbCompilebtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbCompilebtn.Name = "tlbCompilebtn"
        Me.tlbCompilebtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbCompilebtn.Tag = "CompileFile"
        Me.tlbCompilebtn.Text = "Compile"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(6, 25)
        '
        'tlbPcToDevicebtn
        '
        Me.tlbPcToDevicebtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPcToDevicebtn.Enabled = False
        Me.tlbPcToDevicebtn.Image = CType(resources.GetObject("tlbPcToDevicebtn.Image"), System.Drawing.Image)
        Me.tlbPcToDevicebtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPcToDevicebtn.Name = "tlbPcToDevicebtn"
        Me.tlbPcToDevicebtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPcToDevicebtn.Tag = "PcToDevice"
        Me.tlbPcToDevicebtn.Text = "PC to Device"
        '
        'tlbDeviceToPcbtn
        '
        Me.tlbDeviceToPcbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbDeviceToPcbtn.Image = CType(resources.GetObject("tlbDeviceToPcbtn.Image"), System.Drawing.Image)
        Me.tlbDeviceToPcbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbDeviceToPcbtn.Name = "tlbDeviceToPcbtn"
        Me.tlbDeviceToPcbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbDeviceToPcbtn.Tag = "DeviceToPc"
        Me.tlbDeviceToPcbtn.Text = "Device to PC"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tlbTransferClockbtn
        '
        Me.tlbTransferClockbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbTransferClockbtn.Image = CType(resources.GetObject("tlbTransferClockbtn.Image"), System.Drawing.Image)
        Me.tlbTransferClockbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbTransferClockbtn.Name = "tlbTransferClockbtn"
        Me.tlbTransferClockbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbTransferClockbtn.Tag = "TransferClock"
        Me.tlbTransferClockbtn.Text = "C&lock Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tlbPlcStartbtn
        '
        Me.tlbPlcStartbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPlcStartbtn.Image = CType(resources.GetObject("tlbPlcStartbtn.Image"), System.Drawing.Image)
        Me.tlbPlcStartbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPlcStartbtn.Name = "tlbPlcStartbtn"
        Me.tlbPlcStartbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPlcStartbtn.Tag = "StartDevice"
        Me.tlbPlcStartbtn.Text = "Start Device"
        '
        'tlbPlcStoptbtn
        '
        Me.tlbPlcStoptbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPlcStoptbtn.Image = CType(resources.GetObject("tlbPlcStoptbtn.Image"), System.Drawing.Image)
        Me.tlbPlcStoptbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPlcStoptbtn.Name = "tlbPlcStoptbtn"
        Me.tlbPlcStoptbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPlcStoptbtn.Tag = "StopDevice"
        Me.tlbPlcStoptbtn.Text = "Stop Device"
        '
        'StandardToolbar
        '
        Me.StandardToolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.StandardToolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.StandardToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbNewbtn, Me.tlbOpenbtn, Me.tlbSavebtn, Me.tlbSendbtn, Me.ToolStripSeparator23, Me.tlbPrintbtn, Me.tlbPrintPreviewbtn, Me.ToolStripSeparator25, Me.tlbCutbtn, Me.tlbCopybtn, Me.tlbPastebtn, Me.tlbInsertbtn, Me.tlbDeletebtn, Me.tlbClearbtn, Me.ToolStripSeparator26, Me.tlbUndobtn, Me.tlbRedobtn, Me.ToolStripSeparator27, Me.tlbFindbtn, Me.ToolStripSeparator28, Me.tlbZoomInbtn, Me.tlbZoomOutbtn, Me.ToolStripSeparator29, Me.tlbHelpbtn})
        Me.StandardToolbar.Location = New System.Drawing.Point(0, 25)
        Me.StandardToolbar.Name = "StandardToolbar"
        Me.StandardToolbar.Size = New System.Drawing.Size(462, 25)
        Me.StandardToolbar.TabIndex = 7
        '
        'tlbNewbtn
        '
        Me.tlbNewbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbNewbtn.Image = CType(resources.GetObject("tlbNewbtn.Image"), System.Drawing.Image)
        Me.tlbNewbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbNewbtn.Name = "tlbNewbtn"
        Me.tlbNewbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbNewbtn.Tag = "NewFile"
        Me.tlbNewbtn.Text = "New"
        '
        'tlbOpenbtn
        '
        Me.tlbOpenbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbOpenbtn.Image = CType(resources.GetObject("tlbOpenbtn.Image"), System.Drawing.Image)
        Me.tlbOpenbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbOpenbtn.Name = "tlbOpenbtn"
        Me.tlbOpenbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbOpenbtn.Tag = "OpenFile"
        Me.tlbOpenbtn.Text = "Open"
        '
        'tlbSavebtn
        '
        Me.tlbSavebtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbSavebtn.Enabled = False
        Me.tlbSavebtn.Image = CType(resources.GetObject("tlbSavebtn.Image"), System.Drawing.Image)
        Me.tlbSavebtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbSavebtn.Name = "tlbSavebtn"
        Me.tlbSavebtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbSavebtn.Tag = "SaveFile"
        Me.tlbSavebtn.Text = "Save"
        '
        'tlbSendbtn
        '
        Me.tlbSendbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbSendbtn.Enabled = False
        Me.tlbSendbtn.Image = CType(resources.GetObject("tlbSendbtn.Image"), System.Drawing.Image)
        Me.tlbSendbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbSendbtn.Name = "tlbSendbtn"
        Me.tlbSendbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbSendbtn.Tag = "SendFile"
        Me.tlbSendbtn.Text = "Send"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'tlbPrintbtn
        '
        Me.tlbPrintbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPrintbtn.Enabled = False
        Me.tlbPrintbtn.Image = CType(resources.GetObject("tlbPrintbtn.Image"), System.Drawing.Image)
        Me.tlbPrintbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPrintbtn.Name = "tlbPrintbtn"
        Me.tlbPrintbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPrintbtn.Tag = "PrintFile"
        Me.tlbPrintbtn.Text = "Print"
        '
        'tlbPrintPreviewbtn
        '
        Me.tlbPrintPreviewbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPrintPreviewbtn.Enabled = False
        Me.tlbPrintPreviewbtn.Image = CType(resources.GetObject("tlbPrintPreviewbtn.Image"), System.Drawing.Image)
        Me.tlbPrintPreviewbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPrintPreviewbtn.Name = "tlbPrintPreviewbtn"
        Me.tlbPrintPreviewbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPrintPreviewbtn.Tag = "PreviewFile"
        Me.tlbPrintPreviewbtn.Text = "Print Preview"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(6, 25)
        '
        'tlbCutbtn
        '
        Me.tlbCutbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbCutbtn.Enabled = False
        Me.tlbCutbtn.Image = CType(resources.GetObject("tlbCutbtn.Image"), System.Drawing.Image)
        Me.tlbCutbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbCutbtn.Name = "tlbCutbtn"
        Me.tlbCutbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbCutbtn.Tag = "CutObject"
        Me.tlbCutbtn.Text = "Cut"
        '
        'tlbCopybtn
        '
        Me.tlbCopybtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbCopybtn.Enabled = False
        Me.tlbCopybtn.Image = CType(resources.GetObject("tlbCopybtn.Image"), System.Drawing.Image)
        Me.tlbCopybtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbCopybtn.Name = "tlbCopybtn"
        Me.tlbCopybtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbCopybtn.Tag = "CopyObject"
        Me.tlbCopybtn.Text = "Copy"
        '
        'tlbPastebtn
        '
        Me.tlbPastebtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbPastebtn.Enabled = False
        Me.tlbPastebtn.Image = CType(resources.GetObject("tlbPastebtn.Image"), System.Drawing.Image)
        Me.tlbPastebtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbPastebtn.Name = "tlbPastebtn"
        Me.tlbPastebtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbPastebtn.Tag = "PasteObject"
        Me.tlbPastebtn.Text = "Paste"
        '
        'tlbInsertbtn
        '
        Me.tlbInsertbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbInsertbtn.Enabled = False
        Me.tlbInsertbtn.Image = CType(resources.GetObject("tlbInsertbtn.Image"), System.Drawing.Image)
        Me.tlbInsertbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbInsertbtn.Name = "tlbInsertbtn"
        Me.tlbInsertbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbInsertbtn.Tag = "InsertObject"
        Me.tlbInsertbtn.Text = "Insert Line"
        '
        'tlbDeletebtn
        '
        Me.tlbDeletebtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbDeletebtn.Enabled = False
        Me.tlbDeletebtn.Image = CType(resources.GetObject("tlbDeletebtn.Image"), System.Drawing.Image)
        Me.tlbDeletebtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbDeletebtn.Name = "tlbDeletebtn"
        Me.tlbDeletebtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbDeletebtn.Tag = "DeleteObject"
        Me.tlbDeletebtn.Text = "Delete Line"
        '
        'tlbClearbtn
        '
        Me.tlbClearbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbClearbtn.Enabled = False
        Me.tlbClearbtn.Image = CType(resources.GetObject("tlbClearbtn.Image"), System.Drawing.Image)
        Me.tlbClearbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbClearbtn.Name = "tlbClearbtn"
        Me.tlbClearbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbClearbtn.Tag = "ClearObject"
        Me.tlbClearbtn.Text = "Clear"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(6, 25)
        '
        'tlbUndobtn
        '
        Me.tlbUndobtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbUndobtn.Enabled = False
        Me.tlbUndobtn.Image = CType(resources.GetObject("tlbUndobtn.Image"), System.Drawing.Image)
        Me.tlbUndobtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbUndobtn.Name = "tlbUndobtn"
        Me.tlbUndobtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbUndobtn.Tag = "UndoAction"
        Me.tlbUndobtn.Text = "Undo"
        '
        'tlbRedobtn
        '
        Me.tlbRedobtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbRedobtn.Enabled = False
        Me.tlbRedobtn.Image = CType(resources.GetObject("tlbRedobtn.Image"), System.Drawing.Image)
        Me.tlbRedobtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbRedobtn.Name = "tlbRedobtn"
        Me.tlbRedobtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbRedobtn.Tag = "RedoAction"
        Me.tlbRedobtn.Text = "Redo"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(6, 25)
        '
        'tlbFindbtn
        '
        Me.tlbFindbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbFindbtn.Enabled = False
        Me.tlbFindbtn.Image = CType(resources.GetObject("tlbFindbtn.Image"), System.Drawing.Image)
        Me.tlbFindbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbFindbtn.Name = "tlbFindbtn"
        Me.tlbFindbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbFindbtn.Tag = "FindAndReplace"
        Me.tlbFindbtn.Text = "Find"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'tlbZoomInbtn
        '
        Me.tlbZoomInbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbZoomInbtn.Enabled = False
        Me.tlbZoomInbtn.Image = CType(resources.GetObject("tlbZoomInbtn.Image"), System.Drawing.Image)
        Me.tlbZoomInbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbZoomInbtn.Name = "tlbZoomInbtn"
        Me.tlbZoomInbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbZoomInbtn.Tag = "ZoomIn"
        Me.tlbZoomInbtn.Text = "Zoom In"
        '
        'tlbZoomOutbtn
        '
        Me.tlbZoomOutbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbZoomOutbtn.Enabled = False
        Me.tlbZoomOutbtn.Image = CType(resources.GetObject("tlbZoomOutbtn.Image"), System.Drawing.Image)
        Me.tlbZoomOutbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbZoomOutbtn.Name = "tlbZoomOutbtn"
        Me.tlbZoomOutbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbZoomOutbtn.Tag = "ZoomOut"
        Me.tlbZoomOutbtn.Text = "Zoom Out"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(6, 25)
        '
        'tlbHelpbtn
        '
        Me.tlbHelpbtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbHelpbtn.Image = CType(resources.GetObject("tlbHelpbtn.Image"), System.Drawing.Image)
        Me.tlbHelpbtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbHelpbtn.Name = "tlbHelpbtn"
        Me.tlbHelpbtn.Size = New System.Drawing.Size(23, 22)
        Me.tlbHelpbtn.Tag = "HelpFile"
        Me.tlbHelpbtn.Text = "Content"
        '
        'MdiParentMenuBar
        '
        Me.flpMenuToolBar.SetFlowBreak(Me.MdiParentMenuBar, True)
        Me.MdiParentMenuBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MdiParentMenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuTools, Me.mnuDebug, Me.mnuHelp})
        Me.MdiParentMenuBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MdiParentMenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MdiParentMenuBar.Name = "MdiParentMenuBar"
        Me.MdiParentMenuBar.Size = New System.Drawing.Size(222, 24)
        Me.MdiParentMenuBar.TabIndex = 1
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.ToolStripSeparator1, Me.mnuFileRecentFiles, Me.ToolStripSeparator2, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Tag = "File"
        Me.mnuFile.Text = "File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Image = CType(resources.GetObject("mnuFileNew.Image"), System.Drawing.Image)
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(136, 22)
        Me.mnuFileNew.Tag = "New"
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(136, 22)
        Me.mnuFileOpen.Tag = "Open"
        Me.mnuFileOpen.Text = "Open"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator1.MergeIndex = 3
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'mnuFileRecentFiles
        '
        Me.mnuFileRecentFiles.MergeIndex = 1
        Me.mnuFileRecentFiles.Name = "mnuFileRecentFiles"
        Me.mnuFileRecentFiles.Size = New System.Drawing.Size(136, 22)
        Me.mnuFileRecentFiles.Tag = "Recent Files"
        Me.mnuFileRecentFiles.Text = "Recent Files"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripSeparator2.MergeIndex = 19
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(133, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(136, 22)
        Me.mnuFileExit.Tag = "Exit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbar, Me.mnuViewStatusbar, Me.mnuViewProjectWindow, Me.mnuViewPropertyWindow, Me.mnuViewInfoWindow, Me.mnuViewShowIoWindow, Me.mnuViewShowMasterPhoneBook})
        Me.mnuView.MergeIndex = 3
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(42, 20)
        Me.mnuView.Tag = "View"
        Me.mnuView.Text = "View"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbarStandardToolbar, Me.mnuViewToolbarCompileToolbar, Me.mnuViewToolbarDebugToolbar, Me.mnuViewToolbarGSMToolbar})
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewToolbar.Tag = "Toolbar"
        Me.mnuViewToolbar.Text = "Toolbar"
        '
        'mnuViewToolbarStandardToolbar
        '
        Me.mnuViewToolbarStandardToolbar.Checked = True
        Me.mnuViewToolbarStandardToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewToolbarStandardToolbar.Name = "mnuViewToolbarStandardToolbar"
        Me.mnuViewToolbarStandardToolbar.Size = New System.Drawing.Size(156, 22)
        Me.mnuViewToolbarStandardToolbar.Tag = "Standard Toolbar"
        Me.mnuViewToolbarStandardToolbar.Text = "Standard Toolbar"
        '
        'mnuViewToolbarCompileToolbar
        '
        Me.mnuViewToolbarCompileToolbar.Name = "mnuViewToolbarCompileToolbar"
        Me.mnuViewToolbarCompileToolbar.Size = New System.Drawing.Size(156, 22)
        Me.mnuViewToolbarCompileToolbar.Tag = "Compile Toolbar"
        Me.mnuViewToolbarCompileToolbar.Text = "Compile Toolbar"
        '
        'mnuViewToolbarDebugToolbar
        '
        Me.mnuViewToolbarDebugToolbar.Name = "mnuViewToolbarDebugToolbar"
        Me.mnuViewToolbarDebugToolbar.Size = New System.Drawing.Size(156, 22)
        Me.mnuViewToolbarDebugToolbar.Tag = "Debug Toolbar"
        Me.mnuViewToolbarDebugToolbar.Text = "Debug Toolbar"
        '
        'mnuViewToolbarGSMToolbar
        '
        Me.mnuViewToolbarGSMToolbar.Name = "mnuViewToolbarGSMToolbar"
        Me.mnuViewToolbarGSMToolbar.Size = New System.Drawing.Size(156, 22)
        Me.mnuViewToolbarGSMToolbar.Tag = "GSM Toolbar"
        Me.mnuViewToolbarGSMToolbar.Text = "GSM Toolbar"
        '
        'mnuViewStatusbar
        '
        Me.mnuViewStatusbar.Checked = True
        Me.mnuViewStatusbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewStatusbar.Name = "mnuViewStatusbar"
        Me.mnuViewStatusbar.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewStatusbar.Tag = "Statusbar"
        Me.mnuViewStatusbar.Text = "Statusbar"
        '
        'mnuViewProjectWindow
        '
        Me.mnuViewProjectWindow.Checked = True
        Me.mnuViewProjectWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewProjectWindow.Name = "mnuViewProjectWindow"
        Me.mnuViewProjectWindow.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewProjectWindow.Tag = "Project Panel Window"
        Me.mnuViewProjectWindow.Text = "Project Window"
        '
        'mnuViewPropertyWindow
        '
        Me.mnuViewPropertyWindow.Checked = True
        Me.mnuViewPropertyWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewPropertyWindow.Name = "mnuViewPropertyWindow"
        Me.mnuViewPropertyWindow.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewPropertyWindow.Tag = "Property Window"
        Me.mnuViewPropertyWindow.Text = "Property Window"
        '
        'mnuViewInfoWindow
        '
        Me.mnuViewInfoWindow.Checked = True
        Me.mnuViewInfoWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewInfoWindow.Name = "mnuViewInfoWindow"
        Me.mnuViewInfoWindow.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewInfoWindow.Tag = "Information Window"
        Me.mnuViewInfoWindow.Text = "Information Window"
        '
        'mnuViewShowIoWindow
        '
        Me.mnuViewShowIoWindow.Checked = True
        Me.mnuViewShowIoWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewShowIoWindow.Name = "mnuViewShowIoWindow"
        Me.mnuViewShowIoWindow.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewShowIoWindow.Tag = "IO Window"
        Me.mnuViewShowIoWindow.Text = "IO Window"
        '
        'mnuViewShowMasterPhoneBook
        '
        Me.mnuViewShowMasterPhoneBook.Checked = True
        Me.mnuViewShowMasterPhoneBook.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewShowMasterPhoneBook.Name = "mnuViewShowMasterPhoneBook"
        Me.mnuViewShowMasterPhoneBook.Size = New System.Drawing.Size(168, 22)
        Me.mnuViewShowMasterPhoneBook.Tag = "Master Phone Book"
        Me.mnuViewShowMasterPhoneBook.Text = "Master Phone Book"
        Me.mnuViewShowMasterPhoneBook.Visible = False
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsTransfer, Me.ToolStripSeparator16, Me.mnuToolsClockSettings, Me.mnuToolsComSetup})
        Me.mnuTools.MergeIndex = 4
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(45, 20)
        Me.mnuTools.Tag = "Tools"
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsTransfer
        '
        Me.mnuToolsTransfer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsTransferDeviceToPc, Me.mnuToolsTransferStartDevice, Me.mnuToolsTransferStopDevice, Me.mnuToolUpdateFirware})
        Me.mnuToolsTransfer.Name = "mnuToolsTransfer"
        Me.mnuToolsTransfer.Size = New System.Drawing.Size(209, 22)
        Me.mnuToolsTransfer.Tag = "Transfer"
        Me.mnuToolsTransfer.Text = "Transfer"
        '
        'mnuToolsTransferDeviceToPc
        '
        Me.mnuToolsTransferDeviceToPc.Image = CType(resources.GetObject("mnuToolsTransferDeviceToPc.Image"), System.Drawing.Image)
        Me.mnuToolsTransferDeviceToPc.Name = "mnuToolsTransferDeviceToPc"
        Me.mnuToolsTransferDeviceToPc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuToolsTransferDeviceToPc.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolsTransferDeviceToPc.Tag = "Device to PC"
        Me.mnuToolsTransferDeviceToPc.Text = "Device to PC"
        '
        'mnuToolsTransferStartDevice
        '
        Me.mnuToolsTransferStartDevice.Image = CType(resources.GetObject("mnuToolsTransferStartDevice.Image"), System.Drawing.Image)
        Me.mnuToolsTransferStartDevice.Name = "mnuToolsTransferStartDevice"
        Me.mnuToolsTransferStartDevice.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolsTransferStartDevice.Tag = "Start Device"
        Me.mnuToolsTransferStartDevice.Text = "Start Device"
        '
        'mnuToolsTransferStopDevice
        '
        Me.mnuToolsTransferStopDevice.Image = CType(resources.GetObject("mnuToolsTransferStopDevice.Image"), System.Drawing.Image)
        Me.mnuToolsTransferStopDevice.Name = "mnuToolsTransferStopDevice"
        Me.mnuToolsTransferStopDevice.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolsTransferStopDevice.Tag = "Stop Device"
        Me.mnuToolsTransferStopDevice.Text = "Stop Device"
        '
        'mnuToolUpdateFirware
        '
        Me.mnuToolUpdateFirware.Name = "mnuToolUpdateFirware"
        Me.mnuToolUpdateFirware.Size = New System.Drawing.Size(173, 22)
        Me.mnuToolUpdateFirware.Tag = "Update Firmware"
        Me.mnuToolUpdateFirware.Text = "Update Firmware"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(206, 6)
        '
        'mnuToolsClockSettings
        '
        Me.mnuToolsClockSettings.Image = CType(resources.GetObject("mnuToolsClockSettings.Image"), System.Drawing.Image)
        Me.mnuToolsClockSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuToolsClockSettings.Name = "mnuToolsClockSettings"
        Me.mnuToolsClockSettings.Size = New System.Drawing.Size(209, 22)
        Me.mnuToolsClockSettings.Tag = "C&lock Settings"
        Me.mnuToolsClockSettings.Text = "Clock Settings"
        '
        'mnuToolsComSetup
        '
        Me.mnuToolsComSetup.Name = "mnuToolsComSetup"
        Me.mnuToolsComSetup.Size = New System.Drawing.Size(209, 22)
        Me.mnuToolsComSetup.Tag = "Communication &Port Settings"
        Me.mnuToolsComSetup.Text = "Communication Port Settings"
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDbgScanTime, Me.mnuDbgResetScantime, Me.mnuDbgDeviceInfo})
        Me.mnuDebug.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuDebug.MergeIndex = 4
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Size = New System.Drawing.Size(51, 20)
        Me.mnuDebug.Tag = "Debug"
        Me.mnuDebug.Text = "Debug"
        '
        'mnuDbgScanTime
        '
        Me.mnuDbgScanTime.Name = "mnuDbgScanTime"
        Me.mnuDbgScanTime.Size = New System.Drawing.Size(156, 22)
        Me.mnuDbgScanTime.Tag = "Scan Time"
        Me.mnuDbgScanTime.Text = "Scan Time"
        '
        'mnuDbgResetScantime
        '
        Me.mnuDbgResetScantime.Name = "mnuDbgResetScantime"
        Me.mnuDbgResetScantime.Size = New System.Drawing.Size(156, 22)
        Me.mnuDbgResetScantime.Tag = "Reset Scan Time"
        Me.mnuDbgResetScantime.Text = "Reset Scan Time"
        '
        'mnuDbgDeviceInfo
        '
        Me.mnuDbgDeviceInfo.Name = "mnuDbgDeviceInfo"
        Me.mnuDbgDeviceInfo.Size = New System.Drawing.Size(156, 22)
        Me.mnuDbgDeviceInfo.Tag = "Device Info"
        Me.mnuDbgDeviceInfo.Text = "&Device Info"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContent, Me.mnuHelpAbout})
        Me.mnuHelp.MergeIndex = 8
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(41, 20)
        Me.mnuHelp.Tag = "Help"
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContent
        '
        Me.mnuHelpContent.Image = CType(resources.GetObject("mnuHelpContent.Image"), System.Drawing.Image)
        Me.mnuHelpContent.Name = "mnuHelpContent"
        Me.mnuHelpContent.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuHelpContent.Size = New System.Drawing.Size(151, 22)
        Me.mnuHelpContent.Tag = "Content"
        Me.mnuHelpContent.Text = "Content"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(151, 22)
        Me.mnuHelpAbout.Tag = "About"
        Me.mnuHelpAbout.Text = "About"
        '
        'flpMenuToolBar
        '
        Me.flpMenuToolBar.AutoSize = True
        Me.flpMenuToolBar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMenuToolBar.Controls.Add(Me.MdiParentMenuBar)
        Me.flpMenuToolBar.Controls.Add(Me.StandardToolbar)
        Me.flpMenuToolBar.Controls.Add(Me.CompileToolbar)
        Me.flpMenuToolBar.Controls.Add(Me.DebugToolBar)
        Me.flpMenuToolBar.Controls.Add(Me.MasterPhoneBookToolbar)
        Me.flpMenuToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpMenuToolBar.Location = New System.Drawing.Point(0, 0)
        Me.flpMenuToolBar.Name = "flpMenuToolBar"
        Me.flpMenuToolBar.Size = New System.Drawing.Size(1028, 50)
        Me.flpMenuToolBar.TabIndex = 19
        '
        'dlgFileSaveBackup
        '
        Me.dlgFileSaveBackup.RestoreDirectory = True
        Me.dlgFileSaveBackup.Title = "Please Save backup Ladder Application File"
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 617)
        Me.Controls.Add(Me.flpMenuToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MdiParentMenuBar
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Style = CType(2, Crownwood.DotNetMagic.Common.VisualStyle)
        Me.Tag = "Application Name"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MasterPhoneBookToolbar.ResumeLayout(False)
        Me.MasterPhoneBookToolbar.PerformLayout()
        Me.DebugToolBar.ResumeLayout(False)
        Me.DebugToolBar.PerformLayout()
        Me.CompileToolbar.ResumeLayout(False)
        Me.CompileToolbar.PerformLayout()
        Me.StandardToolbar.ResumeLayout(False)
        Me.StandardToolbar.PerformLayout()
        Me.MdiParentMenuBar.ResumeLayout(False)
        Me.MdiParentMenuBar.PerformLayout()
        Me.flpMenuToolBar.ResumeLayout(False)
        Me.flpMenuToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tlcToolStripContainer As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents staMenuDescriptionlbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staMenuModeLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents staMenuTransferPrg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents staLadderXYPlotter As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DocPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgPageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents MasterPhoneBookToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DebugToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbOnLineOffLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbContScanbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbExeSingleScanbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbStopScanbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbScanTime As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tlbResetScanTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbDeviceInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents CompileToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbCompilebtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbPcToDevicebtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbDeviceToPcbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbTransferClockbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbPlcStartbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbPlcStoptbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents StandardToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tlbNewbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbOpenbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSavebtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbSendbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbPrintbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbPrintPreviewbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbCutbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbCopybtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbPastebtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbInsertbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbDeletebtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbClearbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbUndobtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbRedobtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbFindbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbZoomInbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbZoomOutbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlbHelpbtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents MdiParentMenuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarStandardToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarCompileToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarDebugToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbarGSMToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewStatusbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewProjectWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPropertyWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewInfoWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewShowIoWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewShowMasterPhoneBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferDeviceToPc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferStartDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTransferStopDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolUpdateFirware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsClockSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsComSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgScanTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgResetScantime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDbgDeviceInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents flpMenuToolBar As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents dlgFileSaveBackup As System.Windows.Forms.SaveFileDialog
End Class
