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
