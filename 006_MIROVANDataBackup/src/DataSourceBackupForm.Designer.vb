<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataSourceBackupForm
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
			If Not lsvItems Is Nothing Then
				lsvItems.Dispose()
				lsvItems = Nothing
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFilePreviewReport = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
		Me.DataToolStripMenuExecute = New System.Windows.Forms.ToolStripMenuItem()
		Me.DataToolStripMenuStop = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuView_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me._mnuView_15 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuHelpItem_4 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuHelpReadMe = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpTechSupport = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpMIROVAN = New System.Windows.Forms.ToolStripMenuItem()
		Me._mnuHelpItem_8 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuHelpHardwareID = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpLicenseInfo = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
		Me._toolStrip = New System.Windows.Forms.ToolStrip()
		Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.btnExecute = New System.Windows.Forms.ToolStripButton()
		Me.btnStop = New System.Windows.Forms.ToolStripButton()
		Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me._btnViewResults = New System.Windows.Forms.ToolStripButton()
		Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ListContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.ListContextMenuClear = New System.Windows.Forms.ToolStripMenuItem()
		Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
		Me.ListContextMenuRefresh = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
		Me.ListContextMenuProperties = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ClearSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
		Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
		Me.ExecuteToolStripMenuRun = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
		Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuToolsItemBackupLocation = New System.Windows.Forms.ToolStripMenuItem()
		Me.BackupLocationToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.btnCalculate = New System.Windows.Forms.ToolStripButton()
		Me.SaveBackupLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuRestoreDataSource = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolsItemDataEncrypter = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolsItemDataDecrypter = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
		Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.tabBackup = New System.Windows.Forms.TabControl()
		Me.tabLocation = New System.Windows.Forms.TabPage()
		Me.pnlBackup = New System.Windows.Forms.Panel()
		Me.lblNote = New System.Windows.Forms.Label()
		Me.lblNameWarning = New System.Windows.Forms.Label()
		Me.lblBackupName = New System.Windows.Forms.Label()
		Me.txtBackupName = New System.Windows.Forms.TextBox()
		Me.txtDataLength = New System.Windows.Forms.TextBox()
		Me.lblLastBackupBy = New System.Windows.Forms.Label()
		Me.txtLastBackupBy = New System.Windows.Forms.TextBox()
		Me.lblType = New System.Windows.Forms.Label()
		Me.txtType = New System.Windows.Forms.TextBox()
		Me.lblDatabase = New System.Windows.Forms.Label()
		Me.txtDatabase = New System.Windows.Forms.TextBox()
		Me.lblServerName = New System.Windows.Forms.Label()
		Me.txtServerName = New System.Windows.Forms.TextBox()
		Me.chkSelectAll = New System.Windows.Forms.CheckBox()
		Me.lblDataSize = New System.Windows.Forms.Label()
		Me.lblLastBackupDate = New System.Windows.Forms.Label()
		Me.txtLastBackupDate = New System.Windows.Forms.TextBox()
		Me.chkCompressedBackup = New System.Windows.Forms.CheckBox()
		Me.chkEncryptedBackup = New System.Windows.Forms.CheckBox()
		Me.btnBackupLocationURI = New System.Windows.Forms.Button()
		Me.btnBackupLocation = New System.Windows.Forms.Button()
		Me.lblBackupLocation = New System.Windows.Forms.Label()
		Me.txtBackupLocation = New System.Windows.Forms.TextBox()
		Me.tabLog = New System.Windows.Forms.TabPage()
		Me.txtMessageLog = New MIROVAN.ContentEditor.TextEditorControlWrapper()
		Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
		Me.btnSetLocation = New System.Windows.Forms.Button()
		Me.OpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.btnProperties = New System.Windows.Forms.Button()
		Me.MainMenu1.SuspendLayout()
		Me._toolStrip.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.ListContextMenu.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.TextContextMenuStrip.SuspendLayout()
		Me.tabBackup.SuspendLayout()
		Me.tabLocation.SuspendLayout()
		Me.pnlBackup.SuspendLayout()
		Me.tabLog.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuData, Me.mnuTools, Me.mnuHelp})
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator23, Me.SaveBackupLogToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuRestoreDataSource, Me.ToolStripSeparator6, Me.mnuFileProperties, Me.ToolStripSeparator3, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePreviewReport, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me.ToolStripSeparator12, Me.mnuFileExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Text = "File"
		'
		'mnuFileOpen
		'
		Me.mnuFileOpen.Name = "mnuFileOpen"
		Me.mnuFileOpen.Text = "Open"
		'
		'ToolStripSeparator23
		'
		Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		'
		'mnuFilePreviewReport
		'
		Me.mnuFilePreviewReport.Name = "mnuFilePreviewReport"
		Me.mnuFilePreviewReport.Text = "Preview Report"
		'
		'mnuFilePrint
		'
		Me.mnuFilePrint.Name = "mnuFilePrint"
		Me.mnuFilePrint.Text = "Print"
		'
		'mnuFilePageSetup
		'
		Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
		Me.mnuFilePageSetup.Text = "Page Setup"
		'
		'mnuFileRecentSeperator
		'
		Me.mnuFileRecentSeperator.Name = "mnuFileRecentSeperator"
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Name = "mnuFileExit"
		Me.mnuFileExit.Text = "Exit"
		'
		'mnuEdit
		'
		Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditSelectAll, Me.ClearSelectionToolStripMenuItem})
		Me.mnuEdit.Name = "mnuEdit"
		Me.mnuEdit.Text = "Edit"
		'
		'mnuEditSelectAll
		'
		Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
		Me.mnuEditSelectAll.Text = "Select All"
		'
		'mnuData
		'
		Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataToolStripMenuExecute, Me.DataToolStripMenuStop})
		Me.mnuData.Name = "mnuData"
		Me.mnuData.Text = "Data"
		'
		'DataToolStripMenuExecute
		'
		Me.DataToolStripMenuExecute.Name = "DataToolStripMenuExecute"
		Me.DataToolStripMenuExecute.Text = "Execute"
		'
		'DataToolStripMenuStop
		'
		Me.DataToolStripMenuStop.Name = "DataToolStripMenuStop"
		Me.DataToolStripMenuStop.Text = "Stop"
		'
		'mnuViewMain
		'
		Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuView_1, Me.ToolStripSeparator10, Me._mnuView_15})
		Me.mnuViewMain.Name = "mnuViewMain"
		Me.mnuViewMain.Text = "View"
		'
		'_mnuView_1
		'
		Me._mnuView_1.Name = "_mnuView_1"
		Me._mnuView_1.Text = "Tables"
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		'
		'_mnuView_15
		'
		Me._mnuView_15.Name = "_mnuView_15"
		Me._mnuView_15.Text = "Refresh"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Text = "Help"
		'
		'mnuHelpContents
		'
		Me.mnuHelpContents.Name = "mnuHelpContents"
		Me.mnuHelpContents.Text = "Contents"
		'
		'mnuHelpIndex
		'
		Me.mnuHelpIndex.Name = "mnuHelpIndex"
		Me.mnuHelpIndex.Text = "Index"
		'
		'mnuHelpSearch
		'
		Me.mnuHelpSearch.Name = "mnuHelpSearch"
		Me.mnuHelpSearch.Text = "Search"
		'
		'_mnuHelpItem_4
		'
		Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
		'
		'mnuHelpReadMe
		'
		Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
		Me.mnuHelpReadMe.Text = "Read Me"
		'
		'mnuHelpTechSupport
		'
		Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
		Me.mnuHelpTechSupport.Text = "Tech Support"
		'
		'mnuHelpMIROVAN
		'
		Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
		Me.mnuHelpMIROVAN.Text = "MIROVAN"
		'
		'_mnuHelpItem_8
		'
		Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
		'
		'mnuHelpHardwareID
		'
		Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
		Me.mnuHelpHardwareID.Text = "Hardware ID"
		'
		'mnuHelpLicenseInfo
		'
		Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
		Me.mnuHelpLicenseInfo.Text = "License Info"
		'
		'ToolStripSeparator8
		'
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Name = "mnuHelpAbout"
		Me.mnuHelpAbout.Text = "About"
		'
		'_toolStrip
		'
		Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.SaveToolStripButton, Me.OpenToolStripSeparator, Me.BackupLocationToolStripButton, Me.btnCalculate, Me.PropertiesToolStripButton, Me.PropertiesToolStripSeparator, Me.btnExecute, Me.btnStop, Me.ExecuteToolStripSeparator, Me.PrintToolStripButton, Me._btnViewResults, Me.PrintToolStripSeparator, Me.RefreshToolStripButton, Me.ToolStripSeparator11, Me.ExitToolStripButton})
		Me._toolStrip.Name = "_toolStrip"
		Me._toolStrip.Dock = System.Windows.Forms.DockStyle.Top
		'
		'OpenToolStripButton
		'
		Me.OpenToolStripButton.Name = "OpenToolStripButton"
		Me.OpenToolStripButton.Text = "Open"
		Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'PropertiesToolStripButton
		'
		Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
		Me.PropertiesToolStripButton.Text = "Properties"
		Me.PropertiesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'PropertiesToolStripSeparator
		'
		Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
		'
		'btnExecute
		'
		Me.btnExecute.Name = "btnExecute"
		Me.btnExecute.Text = "Execute"
		Me.btnExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'btnStop
		'
		Me.btnStop.Name = "btnStop"
		Me.btnStop.Text = "Stop"
		Me.btnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ExecuteToolStripSeparator
		'
		Me.ExecuteToolStripSeparator.Name = "ExecuteToolStripSeparator"
		'
		'PrintToolStripButton
		'
		Me.PrintToolStripButton.Name = "PrintToolStripButton"
		Me.PrintToolStripButton.Text = "Print"
		Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'_btnViewResults
		'
		Me._btnViewResults.Name = "_btnViewResults"
		Me._btnViewResults.Text = "View Results"
		Me._btnViewResults.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'PrintToolStripSeparator
		'
		Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
		'
		'RefreshToolStripButton
		'
		Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
		Me.RefreshToolStripButton.Text = "Refresh"
		Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ExitToolStripButton
		'
		Me.ExitToolStripButton.Name = "ExitToolStripButton"
		Me.ExitToolStripButton.Text = "Exit"
		Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
		'
		'ListContextMenu
		'
		Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListContextMenuSelectAll, Me.ListContextMenuClear, Me.toolStripMenuItem1, Me.ExecuteToolStripMenuRun, Me.ToolStripSeparator4, Me.ListContextMenuRefresh, Me.ToolStripSeparator34, Me.ListContextMenuProperties, Me.ToolStripSeparator1, Me.CancelToolStripMenuItem1})
		Me.ListContextMenu.Name = "ListContextMenu"
		'
		'ListContextMenuSelectAll
		'
		Me.ListContextMenuSelectAll.Name = "ListContextMenuSelectAll"
		Me.ListContextMenuSelectAll.Text = "Select All"
		'
		'ListContextMenuClear
		'
		Me.ListContextMenuClear.Name = "ListContextMenuClear"
		Me.ListContextMenuClear.Text = "Clear"
		'
		'toolStripMenuItem1
		'
		Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
		'
		'ListContextMenuRefresh
		'
		Me.ListContextMenuRefresh.Name = "ListContextMenuRefresh"
		Me.ListContextMenuRefresh.Text = "Refresh"
		'
		'ToolStripSeparator34
		'
		Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
		'
		'ListContextMenuProperties
		'
		Me.ListContextMenuProperties.Name = "ListContextMenuProperties"
		Me.ListContextMenuProperties.Text = "Properties"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		'
		'CancelToolStripMenuItem1
		'
		Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
		Me.CancelToolStripMenuItem1.Text = "Cancel"
		'
		'ClearSelectionToolStripMenuItem
		'
		Me.ClearSelectionToolStripMenuItem.Name = "ClearSelectionToolStripMenuItem"
		Me.ClearSelectionToolStripMenuItem.Text = "Clear Selection"
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.lsvItems)
		Me.SplitContainer1.Panel2.Controls.Add(Me.tabBackup)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.SplitContainer1.Size = New System.Drawing.Size(900, 530)
		Me.SplitContainer1.SplitterDistance = 280
		'
		'lsvItems
		'
		Me.lsvItems.Name = "lsvItems"
		Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
		Me.lsvItems.SmallImageList = Me.SmallIcons
		Me.lsvItems.CheckBoxes = True
		'
		'ToolStripProgressBar1
		'
		Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
		Me.ToolStripProgressBar1.Visible = False
		'
		'BackgroundWorker1
		'
		'
		'ExecuteToolStripMenuRun
		'
		Me.ExecuteToolStripMenuRun.Name = "ExecuteToolStripMenuRun"
		Me.ExecuteToolStripMenuRun.Text = "Execute"
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		'
		'mnuFileProperties
		'
		Me.mnuFileProperties.Name = "mnuFileProperties"
		Me.mnuFileProperties.Text = "Properties"
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Text = "Ready"
		'
		'TextContextMenuStrip
		'
		Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.ToolStripSeparator13, Me.TextSaveToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator16, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator17, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator18, Me.CancelToolStripMenuItem})
		Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
		'
		'TextSaveToolStripMenuItem
		'
		Me.TextSaveToolStripMenuItem.Name = "TextSaveToolStripMenuItem"
		Me.TextSaveToolStripMenuItem.Text = "Save"
		'
		'TextCopyToolStripMenuItem
		'
		Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
		Me.TextCopyToolStripMenuItem.Text = "Copy"
		'
		'ToolStripSeparator16
		'
		Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
		'
		'TextSelectToolStripMenuItem
		'
		Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
		Me.TextSelectToolStripMenuItem.Text = "Select"
		'
		'ToolStripSeparator17
		'
		Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
		'
		'TextPrintToolStripMenuItem
		'
		Me.TextPrintToolStripMenuItem.Name = "TextPrintToolStripMenuItem"
		Me.TextPrintToolStripMenuItem.Text = "Print"
		'
		'TextPreviewToolStripMenuItem
		'
		Me.TextPreviewToolStripMenuItem.Name = "TextPreviewToolStripMenuItem"
		Me.TextPreviewToolStripMenuItem.Text = "Preview"
		'
		'ToolStripSeparator18
		'
		Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
		'
		'CancelToolStripMenuItem
		'
		Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
		Me.CancelToolStripMenuItem.Text = "Cancel"
		'
		'mnuTools
		'
		Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsItemBackupLocation, Me.ToolStripSeparator7, Me.ToolsItemDataEncrypter, Me.ToolsItemDataDecrypter})
		Me.mnuTools.Name = "mnuTools"
		Me.mnuTools.Text = "Tools"
		'
		'mnuToolsItemBackupLocation
		'
		Me.mnuToolsItemBackupLocation.Name = "mnuToolsItemBackupLocation"
		Me.mnuToolsItemBackupLocation.Text = "Item Backup Location"
		'
		'BackupLocationToolStripButton
		'
		Me.BackupLocationToolStripButton.Name = "BackupLocationToolStripButton"
		Me.BackupLocationToolStripButton.Text = "Backup Location"
		Me.BackupLocationToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'btnCalculate
		'
		Me.btnCalculate.Name = "btnCalculate"
		Me.btnCalculate.Text = "Calculate"
		Me.btnCalculate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'SaveBackupLogToolStripMenuItem
		'
		Me.SaveBackupLogToolStripMenuItem.Name = "SaveBackupLogToolStripMenuItem"
		Me.SaveBackupLogToolStripMenuItem.Text = "Save Backup Log"
		'
		'mnuFileSave
		'
		Me.mnuFileSave.Name = "mnuFileSave"
		Me.mnuFileSave.Text = "Save"
		'
		'SaveToolStripButton
		'
		Me.SaveToolStripButton.Name = "SaveToolStripButton"
		Me.SaveToolStripButton.Text = "Save"
		Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		'
		'ToolStripMenuRestoreDataSource
		'
		Me.ToolStripMenuRestoreDataSource.Name = "ToolStripMenuRestoreDataSource"
		Me.ToolStripMenuRestoreDataSource.Text = "Restore Data Source"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		'
		'mnuFileSaveAs
		'
		Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
		Me.mnuFileSaveAs.Text = "Save As"
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		'
		'ToolsItemDataEncrypter
		'
		Me.ToolsItemDataEncrypter.Name = "ToolsItemDataEncrypter"
		Me.ToolsItemDataEncrypter.Text = "Data Encrypter"
		'
		'ToolsItemDataDecrypter
		'
		Me.ToolsItemDataDecrypter.Name = "ToolsItemDataDecrypter"
		Me.ToolsItemDataDecrypter.Text = "Data Decrypter"
		'
		'ToolStripSeparator11
		'
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		'
		'mnuFileRecent
		'
		Me.mnuFileRecent.Name = "mnuFileRecent"
		Me.mnuFileRecent.Text = "Recent"
		'
		'ToolStripSeparator12
		'
		Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
		'
		'SmallIcons
		'
		'
		'tabBackup
		'
		Me.tabBackup.Controls.Add(Me.tabLocation)
		Me.tabBackup.Controls.Add(Me.tabLog)
		Me.tabBackup.Name = "tabBackup"
		Me.tabBackup.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'tabLocation
		'
		Me.tabLocation.Controls.Add(Me.pnlBackup)
		Me.tabLocation.Name = "tabLocation"
		Me.tabLocation.Text = "Location"
		Me.tabLocation.UseVisualStyleBackColor = True
		'
		'pnlBackup
		'
		Me.pnlBackup.Controls.Add(Me.lblBackupName)
		Me.pnlBackup.Controls.Add(Me.txtBackupName)
		Me.pnlBackup.Controls.Add(Me.lblNameWarning)
		Me.pnlBackup.Controls.Add(Me.lblServerName)
		Me.pnlBackup.Controls.Add(Me.txtServerName)
		Me.pnlBackup.Controls.Add(Me.lblDatabase)
		Me.pnlBackup.Controls.Add(Me.txtDatabase)
		Me.pnlBackup.Controls.Add(Me.lblType)
		Me.pnlBackup.Controls.Add(Me.txtType)
		Me.pnlBackup.Controls.Add(Me.lblDataSize)
		Me.pnlBackup.Controls.Add(Me.txtDataLength)
		Me.pnlBackup.Controls.Add(Me.lblLastBackupBy)
		Me.pnlBackup.Controls.Add(Me.txtLastBackupBy)
		Me.pnlBackup.Controls.Add(Me.lblLastBackupDate)
		Me.pnlBackup.Controls.Add(Me.txtLastBackupDate)
		Me.pnlBackup.Controls.Add(Me.lblBackupLocation)
		Me.pnlBackup.Controls.Add(Me.txtBackupLocation)
		Me.pnlBackup.Controls.Add(Me.btnBackupLocation)
		Me.pnlBackup.Controls.Add(Me.btnBackupLocationURI)
		Me.pnlBackup.Controls.Add(Me.chkCompressedBackup)
		Me.pnlBackup.Controls.Add(Me.chkEncryptedBackup)
		Me.pnlBackup.Controls.Add(Me.chkSelectAll)
		Me.pnlBackup.Controls.Add(Me.btnSetLocation)
		Me.pnlBackup.Controls.Add(Me.btnProperties)
		Me.pnlBackup.Controls.Add(Me.lblNote)
		Me.pnlBackup.Name = "pnlBackup"
		Me.pnlBackup.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'lblNote
		'
		Me.lblNote.Name = "lblNote"
		Me.lblNote.AutoSize = True
		Me.lblNote.Text = ""
		'
		'lblNameWarning
		'
		Me.lblNameWarning.Name = "lblNameWarning"
		Me.lblNameWarning.AutoSize = True
		Me.lblNameWarning.ForeColor = System.Drawing.Color.DarkRed
		Me.lblNameWarning.Text = ""
		'
		'lblBackupName
		'
		Me.lblBackupName.Name = "lblBackupName"
		Me.lblBackupName.Text = "Backup name:"
		Me.lblBackupName.AutoSize = True
		'
		'txtBackupName
		'
		Me.txtBackupName.Name = "txtBackupName"
		'
		'txtDataLength
		'
		Me.txtDataLength.Name = "txtDataLength"
		'
		'lblLastBackupBy
		'
		Me.lblLastBackupBy.Name = "lblLastBackupBy"
		Me.lblLastBackupBy.Text = "Last by:"
		Me.lblLastBackupBy.AutoSize = True
		'
		'txtLastBackupBy
		'
		Me.txtLastBackupBy.Name = "txtLastBackupBy"
		'
		'lblType
		'
		Me.lblType.Name = "lblType"
		Me.lblType.Text = "Type:"
		Me.lblType.AutoSize = True
		'
		'txtType
		'
		Me.txtType.Name = "txtType"
		'
		'lblDatabase
		'
		Me.lblDatabase.Name = "lblDatabase"
		Me.lblDatabase.Text = "Database:"
		Me.lblDatabase.AutoSize = True
		'
		'txtDatabase
		'
		Me.txtDatabase.Name = "txtDatabase"
		'
		'lblServerName
		'
		Me.lblServerName.Name = "lblServerName"
		Me.lblServerName.Text = "Server:"
		Me.lblServerName.AutoSize = True
		'
		'txtServerName
		'
		Me.txtServerName.Name = "txtServerName"
		'
		'chkSelectAll
		'
		Me.chkSelectAll.Name = "chkSelectAll"
		Me.chkSelectAll.Text = "Select all"
		Me.chkSelectAll.AutoSize = True
		'
		'lblDataSize
		'
		Me.lblDataSize.Name = "lblDataSize"
		Me.lblDataSize.Text = "Data size:"
		Me.lblDataSize.AutoSize = True
		'
		'lblLastBackupDate
		'
		Me.lblLastBackupDate.Name = "lblLastBackupDate"
		Me.lblLastBackupDate.Text = "Last date:"
		Me.lblLastBackupDate.AutoSize = True
		'
		'txtLastBackupDate
		'
		Me.txtLastBackupDate.Name = "txtLastBackupDate"
		'
		'chkCompressedBackup
		'
		Me.chkCompressedBackup.Name = "chkCompressedBackup"
		Me.chkCompressedBackup.Text = "Compressed"
		Me.chkCompressedBackup.AutoSize = True
		'
		'chkEncryptedBackup
		'
		Me.chkEncryptedBackup.Name = "chkEncryptedBackup"
		Me.chkEncryptedBackup.Text = "Encrypted"
		Me.chkEncryptedBackup.AutoSize = True
		'
		'btnBackupLocationURI
		'
		Me.btnBackupLocationURI.Name = "btnBackupLocationURI"
		Me.btnBackupLocationURI.Text = "URI"
		'
		'btnBackupLocation
		'
		Me.btnBackupLocation.Name = "btnBackupLocation"
		Me.btnBackupLocation.Text = "..."
		'
		'lblBackupLocation
		'
		Me.lblBackupLocation.Name = "lblBackupLocation"
		Me.lblBackupLocation.Text = "Location:"
		Me.lblBackupLocation.AutoSize = True
		'
		'txtBackupLocation
		'
		Me.txtBackupLocation.Name = "txtBackupLocation"
		'
		'tabLog
		'
		Me.tabLog.Controls.Add(Me.txtMessageLog)
		Me.tabLog.Name = "tabLog"
		Me.tabLog.Text = "Log"
		Me.tabLog.UseVisualStyleBackColor = True
		'
		'txtMessageLog
		'
		Me.txtMessageLog.Name = "txtMessageLog"
		Me.txtMessageLog.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtMessageLog.ContextMenuStrip = Me.TextContextMenuStrip
		'
		'TextOpenToolStripMenuItem
		'
		Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
		Me.TextOpenToolStripMenuItem.Text = "Open"
		'
		'ToolStripSeparator13
		'
		Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
		'
		'btnSetLocation
		'
		Me.btnSetLocation.Name = "btnSetLocation"
		Me.btnSetLocation.Text = "Set Location"
		'
		'OpenToolStripSeparator
		'
		Me.OpenToolStripSeparator.Name = "OpenToolStripSeparator"
		'
		'btnProperties
		'
		Me.btnProperties.Name = "btnProperties"
		Me.btnProperties.Text = "Properties"
		Me.tabLocation.Location = New System.Drawing.Point(6, 6)
		Me.tabLocation.Size = New System.Drawing.Size(200, 100)
		Me.tabLog.Location = New System.Drawing.Point(212, 6)
		Me.tabLog.Size = New System.Drawing.Size(200, 100)
		Me.lblBackupName.Location = New System.Drawing.Point(8, 11)
		Me.lblBackupName.Size = New System.Drawing.Size(100, 17)
		Me.txtBackupName.Location = New System.Drawing.Point(112, 8)
		Me.txtBackupName.Size = New System.Drawing.Size(250, 21)
		Me.lblNameWarning.Location = New System.Drawing.Point(370, 11)
		Me.lblNameWarning.Size = New System.Drawing.Size(300, 17)
		Me.lblServerName.Location = New System.Drawing.Point(8, 38)
		Me.lblServerName.Size = New System.Drawing.Size(100, 17)
		Me.txtServerName.Location = New System.Drawing.Point(112, 35)
		Me.txtServerName.Size = New System.Drawing.Size(250, 21)
		Me.lblDatabase.Location = New System.Drawing.Point(8, 65)
		Me.lblDatabase.Size = New System.Drawing.Size(100, 17)
		Me.txtDatabase.Location = New System.Drawing.Point(112, 62)
		Me.txtDatabase.Size = New System.Drawing.Size(250, 21)
		Me.lblType.Location = New System.Drawing.Point(8, 92)
		Me.lblType.Size = New System.Drawing.Size(100, 17)
		Me.txtType.Location = New System.Drawing.Point(112, 89)
		Me.txtType.Size = New System.Drawing.Size(250, 21)
		Me.lblDataSize.Location = New System.Drawing.Point(370, 38)
		Me.lblDataSize.Size = New System.Drawing.Size(80, 17)
		Me.txtDataLength.Location = New System.Drawing.Point(456, 35)
		Me.txtDataLength.Size = New System.Drawing.Size(150, 21)
		Me.lblLastBackupBy.Location = New System.Drawing.Point(370, 65)
		Me.lblLastBackupBy.Size = New System.Drawing.Size(80, 17)
		Me.txtLastBackupBy.Location = New System.Drawing.Point(456, 62)
		Me.txtLastBackupBy.Size = New System.Drawing.Size(150, 21)
		Me.lblLastBackupDate.Location = New System.Drawing.Point(370, 92)
		Me.lblLastBackupDate.Size = New System.Drawing.Size(80, 17)
		Me.txtLastBackupDate.Location = New System.Drawing.Point(456, 89)
		Me.txtLastBackupDate.Size = New System.Drawing.Size(150, 21)
		Me.lblBackupLocation.Location = New System.Drawing.Point(8, 122)
		Me.lblBackupLocation.Size = New System.Drawing.Size(100, 17)
		Me.txtBackupLocation.Location = New System.Drawing.Point(112, 119)
		Me.txtBackupLocation.Size = New System.Drawing.Size(400, 21)
		Me.btnBackupLocation.Location = New System.Drawing.Point(518, 118)
		Me.btnBackupLocation.Size = New System.Drawing.Size(30, 23)
		Me.btnBackupLocationURI.Location = New System.Drawing.Point(554, 118)
		Me.btnBackupLocationURI.Size = New System.Drawing.Size(40, 23)
		Me.chkCompressedBackup.Location = New System.Drawing.Point(112, 146)
		Me.chkCompressedBackup.Size = New System.Drawing.Size(110, 20)
		Me.chkEncryptedBackup.Location = New System.Drawing.Point(230, 146)
		Me.chkEncryptedBackup.Size = New System.Drawing.Size(110, 20)
		Me.chkSelectAll.Location = New System.Drawing.Point(350, 146)
		Me.chkSelectAll.Size = New System.Drawing.Size(110, 20)
		Me.btnSetLocation.Location = New System.Drawing.Point(518, 145)
		Me.btnSetLocation.Size = New System.Drawing.Size(90, 23)
		Me.btnProperties.Location = New System.Drawing.Point(614, 145)
		Me.btnProperties.Size = New System.Drawing.Size(90, 23)
		Me.lblNote.Location = New System.Drawing.Point(8, 176)
		Me.lblNote.Size = New System.Drawing.Size(600, 17)
		'
		'Form
		'
		Me.ClientSize = New System.Drawing.Size(900, 620)
		Me.Controls.Add(Me.SplitContainer1)
		Me.Controls.Add(Me._toolStrip)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.MainMenuStrip = Me.MainMenu1
		Me.Name = "DataSourceBackupForm"
		Me.Text = "Data Source Backup"
		Me.tabLog.ResumeLayout(False)
		Me.pnlBackup.ResumeLayout(False)
		Me.tabLocation.ResumeLayout(False)
		Me.tabBackup.ResumeLayout(False)
		Me.TextContextMenuStrip.ResumeLayout(False)
		Me.TextContextMenuStrip.PerformLayout()
		Me.SplitContainer1.ResumeLayout(False)
		Me.ListContextMenu.ResumeLayout(False)
		Me.ListContextMenu.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me._toolStrip.ResumeLayout(False)
		Me._toolStrip.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub

	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataToolStripMenuExecute As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataToolStripMenuStop As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuView_15 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpSearch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelpItem_4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpReadMe As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpTechSupport As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpMIROVAN As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelpItem_8 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpHardwareID As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuHelpLicenseInfo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
	Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
	Private WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripButton
	Private WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Private WithEvents btnExecute As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnStop As System.Windows.Forms.ToolStripButton
	Private WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
	Private WithEvents _btnViewResults As System.Windows.Forms.ToolStripButton
	Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Private WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
	Private WithEvents ListContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents ListContextMenuClear As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ListContextMenuRefresh As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ListContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ClearSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
	Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
	Friend WithEvents ExecuteToolStripMenuRun As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsItemBackupLocation As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents BackupLocationToolStripButton As System.Windows.Forms.ToolStripButton
	Private WithEvents btnCalculate As System.Windows.Forms.ToolStripButton
	Public WithEvents SaveBackupLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuRestoreDataSource As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolsItemDataEncrypter As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolsItemDataDecrypter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents SmallIcons As System.Windows.Forms.ImageList
	Friend WithEvents tabBackup As System.Windows.Forms.TabControl
	Friend WithEvents tabLocation As System.Windows.Forms.TabPage
	Friend WithEvents pnlBackup As System.Windows.Forms.Panel
	Public WithEvents lblNote As System.Windows.Forms.Label
	Public WithEvents lblNameWarning As System.Windows.Forms.Label
	Public WithEvents lblBackupName As System.Windows.Forms.Label
	Public WithEvents txtBackupName As System.Windows.Forms.TextBox
	Public WithEvents txtDataLength As System.Windows.Forms.TextBox
	Public WithEvents lblLastBackupBy As System.Windows.Forms.Label
	Public WithEvents txtLastBackupBy As System.Windows.Forms.TextBox
	Public WithEvents lblType As System.Windows.Forms.Label
	Public WithEvents txtType As System.Windows.Forms.TextBox
	Public WithEvents lblDatabase As System.Windows.Forms.Label
	Public WithEvents txtDatabase As System.Windows.Forms.TextBox
	Public WithEvents lblServerName As System.Windows.Forms.Label
	Public WithEvents txtServerName As System.Windows.Forms.TextBox
	Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
	Public WithEvents lblDataSize As System.Windows.Forms.Label
	Public WithEvents lblLastBackupDate As System.Windows.Forms.Label
	Public WithEvents txtLastBackupDate As System.Windows.Forms.TextBox
	Friend WithEvents chkCompressedBackup As System.Windows.Forms.CheckBox
	Friend WithEvents chkEncryptedBackup As System.Windows.Forms.CheckBox
	Public WithEvents btnBackupLocationURI As System.Windows.Forms.Button
	Public WithEvents btnBackupLocation As System.Windows.Forms.Button
	Public WithEvents lblBackupLocation As System.Windows.Forms.Label
	Public WithEvents txtBackupLocation As System.Windows.Forms.TextBox
	Friend WithEvents tabLog As System.Windows.Forms.TabPage
	Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
	Private WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btnSetLocation As System.Windows.Forms.Button
	Private WithEvents OpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents btnProperties As System.Windows.Forms.Button
End Class
