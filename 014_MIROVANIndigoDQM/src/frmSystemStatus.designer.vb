<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemStatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.fraDetails = New System.Windows.Forms.GroupBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendSystemLog = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ReportToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.txtActivatedDate = New System.Windows.Forms.TextBox()
        Me.lblActivatedDate = New System.Windows.Forms.Label()
        Me.txtActivatedCount = New System.Windows.Forms.TextBox()
        Me.lblActivatedCount = New System.Windows.Forms.Label()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.mnuFileClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lineToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.columnToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DocumentLengthStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrStatusBar = New System.Windows.Forms.Timer(Me.components)
        Me.tabSystem = New System.Windows.Forms.TabControl()
        Me.tabLog = New System.Windows.Forms.TabPage()
        Me.txtSystemLog = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.OptionsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.imgFeed = New System.Windows.Forms.PictureBox()
        Me.DataStoresToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SystemReportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtOrganization = New System.Windows.Forms.TextBox()
        Me.lblOrganization = New System.Windows.Forms.Label()
        Me.StoresToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecutionSchedulesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemSettingsAndOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMDBDataStoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataStores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataStoreSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewDataStoreToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuBackupDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuRestoreDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewExecutionSchedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.QualityBar = New MIROVAN.EnhControls.ProgressBarColor()
        Me.lblPercentQuality = New System.Windows.Forms.Label()
        Me.lblQuality = New System.Windows.Forms.Label()
        Me.lblDataEncryption = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.imgEncryption = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SystemReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CleanToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CleanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'Menus, tool bar, the log's context menu and the status bar
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuHelp})
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileClear, Me._mnuFileItem_9, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.ToolStripSeparator4, Me.mnuFileSend, Me._mnuFileItem_15, Me.mnuFileClose, Me.mnuFileExit})
        Me.mnuFileSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSendSystemLog})
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me.ToolStripSeparator2, Me.CleanToolStripMenuItem})
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewExecutionSchedules, Me.ToolStripSeparator10, Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemDataStores, Me.ToolsItemDataStoreSource, Me.NewMDBDataStoreToolStripMenuItem, Me.ToolStripSeparator44, Me.ToolStripMenuBackupDataStore, Me.ToolStripMenuRestoreDataStore, Me.ToolStripSeparator39, Me.SystemReportToolStripMenuItem, Me.ToolStripSeparator15, Me.ToolsItemSettingsAndOptions})
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.CleanToolStripButton, Me.EditToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.RefreshToolStripButton, Me.ReportToolStripSeparator, Me.DataStoresToolStripButton, Me.NewDataStoreToolStripButton, Me.ExecutionSchedulesToolStripButton, Me.StoresToolStripSeparator, Me.SystemReportToolStripButton, Me.SettingsToolStripSeparator, Me.OptionsToolStripButton, Me.ExitToolStripButton})
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenListContextMenuItem, Me.ClearListContextMenuItem, Me.TreeContextMenuItem4, Me.CopyListContextMenuItem, Me.TextSelectToolStripMenuItem, Me.TreeContextMenuItem6, Me.SaveListContextMenuItem, Me.RefreshListContextMenuItem, Me.TreeContextMenuItem9, Me.ListContextMenuItem12})
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.lineToolStripStatusLabel, Me.columnToolStripStatusLabel, Me.DocumentLengthStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "&Open..."
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "&Print..."
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        Me.mnuFileSend.Name = "mnuFileSend"
        Me.mnuFileSend.Text = "Sen&d"
        Me.mnuSendSystemLog.Name = "mnuSendSystemLog"
        Me.mnuSendSystemLog.Text = "System Log..."
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "&Close"
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "&Copy"
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Text = "Select &All"
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "&View"
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Text = "Status Bar"
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "&Refresh"
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Text = "&Contents"
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Text = "&Index"
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Text = "&Search"
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Text = "Read Me"
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Text = "Technical Support"
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Text = "MIROVAN on the Web"
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Text = "Hardware ID"
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Text = "License Information"
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Text = "&About"
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenListContextMenuItem.Name = "OpenListContextMenuItem"
        Me.OpenListContextMenuItem.Text = "Open..."
        Me.ClearListContextMenuItem.Name = "ClearListContextMenuItem"
        Me.ClearListContextMenuItem.Text = "Clear"
        Me.CopyListContextMenuItem.Name = "CopyListContextMenuItem"
        Me.CopyListContextMenuItem.Text = "Copy"
        Me.SaveListContextMenuItem.Name = "SaveListContextMenuItem"
        Me.SaveListContextMenuItem.Text = "Save..."
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Text = "Refresh"
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Text = "Send..."
        Me.mnuFileClear.Name = "mnuFileClear"
        Me.mnuFileClear.Text = "C&lear"
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Text = "Select All"
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "&Save..."
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lineToolStripStatusLabel.Name = "lineToolStripStatusLabel"
        Me.lineToolStripStatusLabel.Text = "Ln 1"
        Me.columnToolStripStatusLabel.Name = "columnToolStripStatusLabel"
        Me.columnToolStripStatusLabel.Text = "Col 1"
        Me.DocumentLengthStatusLabel.Name = "DocumentLengthStatusLabel"
        Me.DocumentLengthStatusLabel.Text = "Length 0"
        Me.OptionsToolStripButton.Name = "OptionsToolStripButton"
        Me.OptionsToolStripButton.Text = "Options"
        Me.OptionsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataStoresToolStripButton.Name = "DataStoresToolStripButton"
        Me.DataStoresToolStripButton.Text = "Data Stores"
        Me.DataStoresToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SystemReportToolStripButton.Name = "SystemReportToolStripButton"
        Me.SystemReportToolStripButton.Text = "Report"
        Me.SystemReportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.ExecutionSchedulesToolStripButton.Name = "ExecutionSchedulesToolStripButton"
        Me.ExecutionSchedulesToolStripButton.Text = "Schedules"
        Me.ExecutionSchedulesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        Me.ToolsItemSettingsAndOptions.Name = "ToolsItemSettingsAndOptions"
        Me.ToolsItemSettingsAndOptions.Text = "Settings && Options..."
        Me.NewMDBDataStoreToolStripMenuItem.Name = "NewMDBDataStoreToolStripMenuItem"
        Me.NewMDBDataStoreToolStripMenuItem.Text = "New MDB Data Store..."
        Me.ToolsItemDataStores.Name = "ToolsItemDataStores"
        Me.ToolsItemDataStores.Text = "Data Stores..."
        Me.ToolsItemDataStoreSource.Name = "ToolsItemDataStoreSource"
        Me.ToolsItemDataStoreSource.Text = "Data Store Source..."
        Me.NewDataStoreToolStripButton.Name = "NewDataStoreToolStripButton"
        Me.NewDataStoreToolStripButton.Text = "New Store"
        Me.NewDataStoreToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuBackupDataStore.Name = "ToolStripMenuBackupDataStore"
        Me.ToolStripMenuBackupDataStore.Text = "Backup Data Store..."
        Me.ToolStripMenuRestoreDataStore.Name = "ToolStripMenuRestoreDataStore"
        Me.ToolStripMenuRestoreDataStore.Text = "Restore Data Store..."
        Me.mnuViewExecutionSchedules.Name = "mnuViewExecutionSchedules"
        Me.mnuViewExecutionSchedules.Text = "Execution Schedules"
        Me.SystemReportToolStripMenuItem.Name = "SystemReportToolStripMenuItem"
        Me.SystemReportToolStripMenuItem.Text = "System Report"
        Me.CleanToolStripButton.Name = "CleanToolStripButton"
        Me.CleanToolStripButton.Text = "Clean"
        Me.CleanToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CleanToolStripMenuItem.Name = "CleanToolStripMenuItem"
        Me.CleanToolStripMenuItem.Text = "Clean Log"
        Me.MainMenu1.Name = "MainMenu1"
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.CanOverflow = False
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.FileNameStatusLabel.Spring = True
        Me.FileNameStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ComputerNameToolStripStatusLabel.Text = System.Environment.MachineName
        Me.mnuViewHideStatusBar.Checked = True
        Me.tmrStatusBar.Interval = 500
        '
        'lblDetails, imgFeed: the heading
        '
        Me.imgFeed.Location = New System.Drawing.Point(8, 58)
        Me.imgFeed.Name = "imgFeed"
        Me.imgFeed.Size = New System.Drawing.Size(32, 32)
        Me.imgFeed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDetails.Location = New System.Drawing.Point(48, 58)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(560, 32)
        Me.lblDetails.Text = "The data store and the system log"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHR.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(8, 94)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(664, 2)
        '
        'fraDetails: the data store's details
        '
        Me.fraDetails.Controls.Add(Me.lblName)
        Me.fraDetails.Controls.Add(Me.txtName)
        Me.fraDetails.Controls.Add(Me.lblType)
        Me.fraDetails.Controls.Add(Me.txtType)
        Me.fraDetails.Controls.Add(Me.lblReference)
        Me.fraDetails.Controls.Add(Me.txtReference)
        Me.fraDetails.Controls.Add(Me.lblServer)
        Me.fraDetails.Controls.Add(Me.txtServer)
        Me.fraDetails.Controls.Add(Me.lblOrganization)
        Me.fraDetails.Controls.Add(Me.txtOrganization)
        Me.fraDetails.Controls.Add(Me.lblDescription)
        Me.fraDetails.Controls.Add(Me.txtDescription)
        Me.fraDetails.Controls.Add(Me.lblActivatedDate)
        Me.fraDetails.Controls.Add(Me.txtActivatedDate)
        Me.fraDetails.Controls.Add(Me.lblActivatedCount)
        Me.fraDetails.Controls.Add(Me.txtActivatedCount)
        Me.fraDetails.Controls.Add(Me.lblStatus)
        Me.fraDetails.Controls.Add(Me.txtStatus)
        Me.fraDetails.Controls.Add(Me.picStatus)
        Me.fraDetails.Controls.Add(Me.lblQuality)
        Me.fraDetails.Controls.Add(Me.QualityBar)
        Me.fraDetails.Controls.Add(Me.lblPercentQuality)
        Me.fraDetails.Controls.Add(Me.imgEncryption)
        Me.fraDetails.Controls.Add(Me.Label41)
        Me.fraDetails.Controls.Add(Me.lblDataEncryption)
        Me.fraDetails.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fraDetails.Location = New System.Drawing.Point(8, 102)
        Me.fraDetails.Name = "fraDetails"
        Me.fraDetails.Size = New System.Drawing.Size(664, 196)
        Me.fraDetails.Text = "Data Store"
        Me.lblName.Location = New System.Drawing.Point(10, 22)
        Me.lblName.Size = New System.Drawing.Size(90, 18)
        Me.lblName.Text = "Name:"
        Me.txtName.Location = New System.Drawing.Point(104, 19)
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(220, 20)
        Me.lblType.Location = New System.Drawing.Point(340, 22)
        Me.lblType.Size = New System.Drawing.Size(90, 18)
        Me.lblType.Text = "Type:"
        Me.txtType.Location = New System.Drawing.Point(434, 19)
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(220, 20)
        Me.lblReference.Location = New System.Drawing.Point(10, 48)
        Me.lblReference.Size = New System.Drawing.Size(90, 18)
        Me.lblReference.Text = "Reference:"
        Me.txtReference.Location = New System.Drawing.Point(104, 45)
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(220, 20)
        Me.lblServer.Location = New System.Drawing.Point(340, 48)
        Me.lblServer.Size = New System.Drawing.Size(90, 18)
        Me.lblServer.Text = "Server:"
        Me.txtServer.Location = New System.Drawing.Point(434, 45)
        Me.txtServer.ReadOnly = True
        Me.txtServer.Size = New System.Drawing.Size(220, 20)
        Me.lblOrganization.Location = New System.Drawing.Point(10, 74)
        Me.lblOrganization.Size = New System.Drawing.Size(90, 18)
        Me.lblOrganization.Text = "Organization:"
        Me.txtOrganization.Location = New System.Drawing.Point(104, 71)
        Me.txtOrganization.ReadOnly = True
        Me.txtOrganization.Size = New System.Drawing.Size(220, 20)
        Me.lblDescription.Location = New System.Drawing.Point(340, 74)
        Me.lblDescription.Size = New System.Drawing.Size(90, 18)
        Me.lblDescription.Text = "Description:"
        Me.txtDescription.Location = New System.Drawing.Point(434, 71)
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(220, 20)
        Me.lblActivatedDate.Location = New System.Drawing.Point(10, 100)
        Me.lblActivatedDate.Size = New System.Drawing.Size(90, 18)
        Me.lblActivatedDate.Text = "Activated:"
        Me.txtActivatedDate.Location = New System.Drawing.Point(104, 97)
        Me.txtActivatedDate.ReadOnly = True
        Me.txtActivatedDate.Size = New System.Drawing.Size(220, 20)
        Me.lblActivatedCount.Location = New System.Drawing.Point(340, 100)
        Me.lblActivatedCount.Size = New System.Drawing.Size(90, 18)
        Me.lblActivatedCount.Text = "Activations:"
        Me.txtActivatedCount.Location = New System.Drawing.Point(434, 97)
        Me.txtActivatedCount.ReadOnly = True
        Me.txtActivatedCount.Size = New System.Drawing.Size(220, 20)
        Me.lblStatus.Location = New System.Drawing.Point(10, 126)
        Me.lblStatus.Size = New System.Drawing.Size(90, 18)
        Me.lblStatus.Text = "Status:"
        Me.txtStatus.Location = New System.Drawing.Point(104, 123)
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(196, 20)
        Me.picStatus.Location = New System.Drawing.Point(304, 125)
        Me.picStatus.Size = New System.Drawing.Size(16, 16)
        Me.lblQuality.Location = New System.Drawing.Point(340, 126)
        Me.lblQuality.Size = New System.Drawing.Size(90, 18)
        Me.lblQuality.Text = "Quality:"
        Me.QualityBar.Location = New System.Drawing.Point(434, 124)
        Me.QualityBar.Size = New System.Drawing.Size(170, 18)
        Me.lblPercentQuality.Location = New System.Drawing.Point(608, 126)
        Me.lblPercentQuality.Size = New System.Drawing.Size(48, 18)
        Me.lblPercentQuality.Text = "0%"
        Me.imgEncryption.Location = New System.Drawing.Point(10, 158)
        Me.imgEncryption.Size = New System.Drawing.Size(16, 16)
        Me.Label41.Location = New System.Drawing.Point(32, 158)
        Me.Label41.Size = New System.Drawing.Size(68, 18)
        Me.Label41.Text = "Encryption:"
        Me.lblDataEncryption.Location = New System.Drawing.Point(104, 158)
        Me.lblDataEncryption.Size = New System.Drawing.Size(550, 18)
        '
        'tabSystem: the system log
        '
        Me.tabSystem.Controls.Add(Me.tabLog)
        Me.tabSystem.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabSystem.Location = New System.Drawing.Point(8, 304)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Size = New System.Drawing.Size(664, 206)
        Me.tabLog.Controls.Add(Me.txtSystemLog)
        Me.tabLog.Name = "tabLog"
        Me.tabLog.Text = "System Log"
        Me.txtSystemLog.ContextMenuStrip = Me.ListContextMenu
        Me.txtSystemLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSystemLog.Name = "txtSystemLog"
        '
        'The window's body, below its menu and tool bar
        '
        Me.Controls.Add(Me.imgFeed)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.lblHR)
        Me.Controls.Add(Me.fraDetails)
        Me.Controls.Add(Me.tabSystem)
        '
        'frmSystemStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 540)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmSystemStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public WithEvents fraDetails As System.Windows.Forms.GroupBox
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSend As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSendSystemLog As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents lblServer As System.Windows.Forms.Label
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents txtServer As System.Windows.Forms.TextBox
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents txtActivatedDate As System.Windows.Forms.TextBox
    Public WithEvents lblActivatedDate As System.Windows.Forms.Label
    Public WithEvents txtActivatedCount As System.Windows.Forms.TextBox
    Public WithEvents lblActivatedCount As System.Windows.Forms.Label
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuFileClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtStatus As System.Windows.Forms.TextBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents picStatus As System.Windows.Forms.PictureBox
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents lineToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents columnToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrStatusBar As System.Windows.Forms.Timer
    Friend WithEvents tabSystem As System.Windows.Forms.TabControl
    Friend WithEvents tabLog As System.Windows.Forms.TabPage
    Friend WithEvents txtSystemLog As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SettingsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents imgFeed As System.Windows.Forms.PictureBox
    Friend WithEvents DataStoresToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SystemReportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents txtOrganization As System.Windows.Forms.TextBox
    Public WithEvents lblOrganization As System.Windows.Forms.Label
    Friend WithEvents StoresToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecutionSchedulesToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolsItemSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NewMDBDataStoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolsItemDataStores As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolsItemDataStoreSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewDataStoreToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuBackupDataStore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuRestoreDataStore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewExecutionSchedules As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents txtType As System.Windows.Forms.TextBox
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents QualityBar As MIROVAN.EnhControls.ProgressBarColor
    Public WithEvents lblPercentQuality As System.Windows.Forms.Label
    Public WithEvents lblQuality As System.Windows.Forms.Label
    Public WithEvents lblDataEncryption As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents imgEncryption As System.Windows.Forms.PictureBox
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SystemReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents CleanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
