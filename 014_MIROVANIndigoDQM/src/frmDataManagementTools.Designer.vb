<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataManagementTools
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        On Error GoTo eh
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
        Exit Sub

eh:
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lsvItems = New Global.MIROVAN.EnhControls.EnhListView()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemsCountToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StoreNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TitleBar1 = New MIROVAN.EnhControls.TitleBar()
        Me.LargeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeIconsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DetailsIconsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewLargeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SystemToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsReportingViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataAdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataAdminToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemReportViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemContentEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemHTMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXSLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemScriptEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemExpressionEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemSettingsAndOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsErrorLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemStatusToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenItemToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemReportDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuBackupDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuRestoreDataStore = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsItem_9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SystemStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemReportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.chkAlwaysShow = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemPythonEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataFiltering = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataTreeView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXSDEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemCSVEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemBase64Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataViewEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemJSonEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemRTFEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemXSDDiagrams = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSecurity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSecurityDecryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSecurityAESSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDrawingDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemTextComparer = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDescription = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.ToolsItemJSonQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemReportExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemXMLExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDigitalStopwatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSecurityFileEncryptionTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemWebScrapingDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataSheetsEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemTextCleaner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemPDFViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementFilePackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManagementPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemUtilityTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.RSSFeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataStoreSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataStores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewMDBDataStoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'Menus, tool bar, list context menu and status bar
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuViewMain, Me.mnuTools, Me.mnuSecurity, Me.mnuManagement, Me.mnuHelp})
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileImportSeparator, Me.mnuFileExportDataStore, Me.mnuFileImportDataStore, Me.ToolStripSeparator5, Me.ToolStripMenuBackupDataStore, Me.ToolStripMenuRestoreDataStore, Me._mnuToolsItem_9, Me.SystemStatusToolStripMenuItem, Me.SystemReportToolStripMenuItem, Me._mnuFileItem_13, Me.mnuFileExit})
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewLargeIcons, Me.mnuListDetails, Me._mnuView_12, Me.mnuViewHideStatusBar, Me.ToolStripSeparator2, Me.mnuViewRefresh})
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsReportingViewToolStripMenuItem, Me.ToolsDataAdminToolStripMenuItem, Me.ToolsDataAdminToolStripSeparator, Me.ToolsItemDataStores, Me.ToolsItemDataStoreSource, Me.NewMDBDataStoreToolStripMenuItem, Me.ToolStripSeparator44, Me.ToolsItemQueryDesigner, Me.ToolsItemXQueryDesigner, Me.ToolsItemJSonQueryDesigner, Me.ToolsItemWebScrapingDesigner, Me.BackupToolStripSeparator, Me.ToolsItemReportDesigner, Me.ToolsItemReportExplorer, Me.ToolsItemReportViewer, Me.ToolStripSeparator47, Me.ToolsItemContentEditor, Me.ToolsItemHTMLEditor, Me.ToolsItemRTFEditor, Me.ToolsItemTextEditor, Me.ToolsItemUtilityTextEditor, Me.ToolsItemXMLEditor, Me.ToolsItemXSLEditor, Me.ToolsItemXSDEditor, Me.ToolsItemCSVEditor, Me.ToolsItemJSonEditor, Me.ToolsItemScriptEditor, Me.ToolsItemPythonEditor, Me.ToolsItemExpressionEditor, Me.ToolsItemDataSheetsEditor, Me.ToolsItemDataViewEditor, Me.ToolStripSeparator1, Me.ToolsItemXMLExplorer, Me.ToolsItemDataTreeView, Me.ToolsItemXSDDiagrams, Me.ToolsItemBase64Image, Me.ToolsItemDrawingDesigner, Me.ToolsItemTextComparer, Me.ToolsItemTextCleaner, Me.ToolsItemPDFViewer, Me.ToolsItemDigitalStopwatch, Me.ToolsItemDataFiltering, Me.ToolStripSeparator3, Me.RSSFeedsToolStripMenuItem, Me._mnuToolsErrorLog, Me.ToolStripSeparator15, Me.ToolsItemSettingsAndOptions})
        Me.mnuSecurity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSecurityEncryptionTool, Me.mnuSecurityDecryptionTool, Me.mnuSecurityFileEncryptionTool, Me.ToolStripSeparator10, Me.mnuSecurityAESSettings})
        Me.mnuManagement.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManagementFilePackage, Me.mnuManagementPassword})
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenItemToolStripButton, Me.OpenToolStripSeparator, Me.LargeIconsToolStripButton, Me.DetailsIconsToolStripButton, Me.ViewToolStripSeparator, Me.RefreshToolStripButton, Me.SystemToolStripSeparator, Me.SystemStatusToolStripButton, Me.SystemReportToolStripButton, Me.SettingsToolStripSeparator, Me.OptionsToolStripButton, Me.ExitToolStripButton})
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenListContextMenuItem, Me.TreeContextMenuItem6, Me.RefreshListContextMenuItem, Me.TreeContextMenuItem9, Me.ListContextMenuItem12})
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsCountToolStripStatusLabel, Me.StoreNameToolStripStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.mnuFile.Text = "&File"
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuViewMain.Text = "&View"
        Me.mnuViewHideStatusBar.Text = "Status Bar"
        Me.mnuViewRefresh.Text = "&Refresh"
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelpContents.Text = "&Contents"
        Me.mnuHelpIndex.Text = "&Index"
        Me.mnuHelpSearch.Text = "&Search"
        Me.mnuHelpReadMe.Text = "Read Me"
        Me.mnuHelpTechSupport.Text = "Technical Support"
        Me.mnuHelpMIROVAN.Text = "MIROVAN on the Web"
        Me.mnuHelpHardwareID.Text = "Hardware ID"
        Me.mnuHelpLicenseInfo.Text = "License Information"
        Me.mnuHelpAbout.Text = "&About"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshListContextMenuItem.Text = "Refresh"
        Me.OpenListContextMenuItem.Text = "Open"
        Me.ListContextMenuItem12.Text = "Export to Excel..."
        Me.mnuFileOpen.Text = "&Open..."
        Me.LargeIconsToolStripButton.Text = "Icons"
        Me.LargeIconsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DetailsIconsToolStripButton.Text = "Details"
        Me.DetailsIconsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFileClose.Text = "&Close"
        Me.mnuViewLargeIcons.Text = "Large Icons"
        Me.mnuListDetails.Text = "Details"
        Me.OptionsToolStripButton.Text = "Options"
        Me.OptionsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuTools.Text = "&Tools"
        Me.ToolsReportingViewToolStripMenuItem.Text = "Reporting View"
        Me.ToolsDataAdminToolStripMenuItem.Text = "Data Administration"
        Me.ToolsItemQueryDesigner.Text = "Query Designer"
        Me.ToolsItemXQueryDesigner.Text = "XQuery Designer"
        Me.ToolsItemReportViewer.Text = "Report Viewer"
        Me.ToolsItemContentEditor.Text = "Content Editor"
        Me.ToolsItemHTMLEditor.Text = "HTML Editor"
        Me.ToolsItemTextEditor.Text = "Text Editor"
        Me.ToolsItemXMLEditor.Text = "XML Editor"
        Me.ToolsItemXSLEditor.Text = "XSL Editor"
        Me.ToolsItemScriptEditor.Text = "Script Editor"
        Me.ToolsItemExpressionEditor.Text = "Expression Editor"
        Me.ToolsItemSettingsAndOptions.Text = "Settings && Options..."
        Me._mnuToolsErrorLog.Text = "Error Log"
        Me.SystemStatusToolStripButton.Text = "System Status"
        Me.SystemStatusToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenItemToolStripButton.Text = "Open"
        Me.OpenItemToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolsItemReportDesigner.Text = "Report Designer"
        Me.mnuFileExportDataStore.Text = "Export Data Store..."
        Me.mnuFileImportDataStore.Text = "Import Data Store..."
        Me.ToolStripMenuBackupDataStore.Text = "Backup Data Store..."
        Me.ToolStripMenuRestoreDataStore.Text = "Restore Data Store..."
        Me.SystemStatusToolStripMenuItem.Text = "System Status"
        Me.SystemReportToolStripMenuItem.Text = "System Report"
        Me.SystemReportToolStripButton.Text = "System Report"
        Me.SystemReportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolsItemPythonEditor.Text = "Python Editor"
        Me.ToolsItemDataFiltering.Text = "Data Filtering"
        Me.ToolsItemDataTreeView.Text = "Data Tree View"
        Me.ToolsItemXSDEditor.Text = "XSD Editor"
        Me.ToolsItemCSVEditor.Text = "CSV Editor"
        Me.ToolsItemBase64Image.Text = "Base64 Image"
        Me.ToolsItemDataViewEditor.Text = "Data View Editor"
        Me.ToolsItemJSonEditor.Text = "JSON Editor"
        Me.ToolsItemRTFEditor.Text = "RTF Editor"
        Me.ToolsItemXSDDiagrams.Text = "XSD Diagrams"
        Me.mnuSecurity.Text = "&Security"
        Me.mnuSecurityEncryptionTool.Text = "Encryption Tool"
        Me.mnuSecurityDecryptionTool.Text = "Decryption Tool"
        Me.mnuSecurityAESSettings.Text = "AES Encryption Settings..."
        Me.ToolsItemDrawingDesigner.Text = "Drawing Designer"
        Me.ToolsItemTextComparer.Text = "Text Comparer"
        Me.ToolsItemJSonQueryDesigner.Text = "JSON Query Designer"
        Me.ToolsItemReportExplorer.Text = "Report Explorer"
        Me.ToolsItemXMLExplorer.Text = "XML Explorer"
        Me.ToolsItemDigitalStopwatch.Text = "Digital Stopwatch"
        Me.mnuSecurityFileEncryptionTool.Text = "File Encryption Tool"
        Me.ToolsItemWebScrapingDesigner.Text = "Web Scraping Designer"
        Me.ToolsItemDataSheetsEditor.Text = "Data Sheets Editor"
        Me.ToolsItemTextCleaner.Text = "Text Cleaner"
        Me.ToolsItemPDFViewer.Text = "PDF Viewer"
        Me.mnuManagement.Text = "&Management"
        Me.mnuManagementFilePackage.Text = "File Packages"
        Me.mnuManagementPassword.Text = "Passwords"
        Me.ToolsItemUtilityTextEditor.Text = "Utility Text Editor"
        Me.RSSFeedsToolStripMenuItem.Text = "RSS Feeds"
        Me.ToolsItemDataStoreSource.Text = "Data Store Source..."
        Me.ToolsItemDataStores.Text = "Data Stores..."
        Me.NewMDBDataStoreToolStripMenuItem.Text = "New MDB Data Store..."
        Me.MainMenu1.Name = "MainMenu1"
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.CanOverflow = False
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.ItemsCountToolStripStatusLabel.Text = "0 Items"
        Me.StoreNameToolStripStatusLabel.Spring = True
        Me.StoreNameToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ComputerNameToolStripStatusLabel.Text = System.Environment.MachineName
        Me.mnuViewHideStatusBar.Checked = True
        Me.mnuListDetails.Checked = True
        '
        'TitleBar1
        '
        Me.TitleBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.Size = New System.Drawing.Size(640, 26)
        Me.TitleBar1.Text = "Data Management Tools"
        '
        'lsvItems
        '
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.LargeImageList = Me.LargeIcons
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'The item description below the list, its rule and the Always Show choice
        '
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(640, 2)
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.FlatAppearance.BorderSize = 0
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(640, 40)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAlwaysShow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkAlwaysShow.Name = "chkAlwaysShow"
        Me.chkAlwaysShow.Size = New System.Drawing.Size(640, 22)
        Me.chkAlwaysShow.Text = "Always show the data management tools"
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.LargeIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.LargeIcons.ImageSize = New System.Drawing.Size(32, 32)
        '
        'frmDataManagementTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblHR)
        Me.Controls.Add(Me.chkAlwaysShow)
        Me.Controls.Add(Me.TitleBar1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Management Tools"
        Me.Name = "frmDataManagementTools"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lsvItems As Global.MIROVAN.EnhControls.EnhListView

    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemsCountToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StoreNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SettingsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TitleBar1 As MIROVAN.EnhControls.TitleBar
    Public WithEvents LargeIcons As System.Windows.Forms.ImageList
    Friend WithEvents LargeIconsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DetailsIconsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewLargeIcons As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuListDetails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SystemToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsReportingViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsDataAdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsDataAdminToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemReportViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemContentEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemHTMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemScriptEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemExpressionEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolsItemSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuToolsErrorLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemStatusToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenItemToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemReportDesigner As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileExportDataStore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileImportDataStore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileImportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuBackupDataStore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuRestoreDataStore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuToolsItem_9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SystemStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SystemReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemReportToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents chkAlwaysShow As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemPythonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataFiltering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataTreeView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSDEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemCSVEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemBase64Image As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataViewEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemJSonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemRTFEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityDecryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurityAESSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDrawingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemTextComparer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDescription As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents ToolsItemJSonQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXMLExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDigitalStopwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurityFileEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemWebScrapingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataSheetsEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextCleaner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemPDFViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementFilePackage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemUtilityTextEditor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents RSSFeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolsItemDataStoreSource As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolsItemDataStores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents NewMDBDataStoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
