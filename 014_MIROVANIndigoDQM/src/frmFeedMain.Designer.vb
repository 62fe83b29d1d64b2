<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvFeeds = New System.Windows.Forms.TreeView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewFeedRSS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileGetLatest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileGetLatestReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileGetLatestClear = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSaveHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSendLink = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsFeedStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.mnuFileSaveXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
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
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeNewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeEditContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FeedLatestContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeRefreshContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreePropertiesContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.WebFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlFeedView = New System.Windows.Forms.Panel()
        Me.SettingsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FeedStoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenSelectedToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowDataXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkUnreadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkDeletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpFeed = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRefreshHTMLReport = New System.Windows.Forms.Button()
        Me.btnOpenHTMLReport = New System.Windows.Forms.Button()
        Me.pnlHTMLReport = New System.Windows.Forms.Panel()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.ImportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeExportContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeImportContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeMoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileGetLatestRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.DownloadToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnStop = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileGetLatestMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.MergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.tlpViewTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.ViewTitleBar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Menus, tool bar, context menus and status bar
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuTools, Me.mnuHelp})
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileEdit, Me.mnuFileDelete, Me.mnuFileProperties, Me._mnuFileItem_3, Me.mnuFileGetLatest, Me._mnuFileItem_5, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSaveHTML, Me.mnuFileSaveXML, Me.ToolStripSeparator9, Me.mnuFileExport, Me.mnuFileImport, Me._mnuFileItem_9, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me._mnuFileItem_13, Me.mnuFileSend, Me._mnuFileItem_15, Me.mnuFileExit})
        Me.mnuFileNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewFeedRSS, Me.mnuFileNewFolder})
        Me.mnuFileGetLatest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileGetLatestReload, Me.mnuFileGetLatestRefresh, Me.mnuFileGetLatestMerge, Me.mnuFileGetLatestClear})
        Me.mnuFileSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSendLink})
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me.mnuEditMove, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me.mnuEditInvertSelection, Me.mnuEditSelectHTML, Me._mnuEditItem_5, Me.mnuEditFind})
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsFeedStore, Me.ToolStripSeparator10, Me.mnuToolsOptions})
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.DeleteToolStripButton, Me.EditToolStripSeparator, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.DownloadToolStripButton, Me.btnStop, Me.GoToolStripSeparator, Me.RefreshToolStripButton, Me.OpenSelectedToolStripButton, Me.MoveToolStripButton, Me.MoveToolStripSeparator, Me.ExportToolStripButton, Me.ImportToolStripButton, Me.ImportToolStripSeparator, Me.OptionsToolStripButton, Me.SettingsToolStripSeparator, Me.ExitToolStripButton})
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreeNewContextMenuItem, Me.TreeEditContextMenuItem, Me.TreeDeleteContextMenuItem, Me.TreeMoveToolStripMenuItem, Me.TreeCopyToolStripMenuItem, Me.TreeContextMenuItem4, Me.FeedLatestContextMenuItem, Me.TreeContextMenuItem6, Me.TreeExportContextMenuItem, Me.TreeImportContextMenuItem, Me.ToolStripSeparator21, Me.TreeFindToolStripMenuItem, Me.TreeRefreshContextMenuItem, Me.TreeContextMenuItem9, Me.TreePropertiesContextMenuItem})
        Me.TreeNewContextMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WebFeedToolStripMenuItem, Me.FolderToolStripMenuItem})
        Me.FeedLatestContextMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReloadToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.MergeToolStripMenuItem, Me.ClearToolStripMenuItem})
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectListContextMenuItem, Me.ToolStripSeparator3, Me.MarkReadToolStripMenuItem, Me.MarkUnreadToolStripMenuItem, Me.MarkDeletedToolStripMenuItem, Me.ToolStripSeparator17, Me.CopyToolStripButton, Me.ShowDataXMLToolStripMenuItem, Me.ToolStripSeparator16, Me.SelectAllToolStripMenuItem, Me.InvertSelectionToolStripMenuItem, Me.ToolStripSeparator4, Me.FindListContextMenuItem, Me.ExportListContextMenuItem, Me.ToolStripSeparator5, Me.RefreshListContextMenuItem, Me.ToolStripSeparator11, Me.PropertiesToolStripButton})
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ProgressBar1, Me.ToolStripStatusLabel3})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "&New"
        Me.mnuFileNewFeedRSS.Name = "mnuFileNewFeedRSS"
        Me.mnuFileNewFeedRSS.Text = "Web Feed..."
        Me.mnuFileNewFolder.Name = "mnuFileNewFolder"
        Me.mnuFileNewFolder.Text = "Folder..."
        Me.mnuFileEdit.Name = "mnuFileEdit"
        Me.mnuFileEdit.Text = "&Edit..."
        Me.mnuFileDelete.Name = "mnuFileDelete"
        Me.mnuFileDelete.Text = "&Delete"
        Me.mnuFileGetLatest.Name = "mnuFileGetLatest"
        Me.mnuFileGetLatest.Text = "Get Latest"
        Me.mnuFileGetLatestReload.Name = "mnuFileGetLatestReload"
        Me.mnuFileGetLatestReload.Text = "Reload"
        Me.mnuFileGetLatestClear.Name = "mnuFileGetLatestClear"
        Me.mnuFileGetLatestClear.Text = "Clear"
        Me.mnuFileSaveHTML.Name = "mnuFileSaveHTML"
        Me.mnuFileSaveHTML.Text = "Save as HTML..."
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "&Print..."
        Me.mnuFileSend.Name = "mnuFileSend"
        Me.mnuFileSend.Text = "Sen&d"
        Me.mnuSendLink.Name = "mnuSendLink"
        Me.mnuSendLink.Text = "Link by E-mail..."
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "&Copy"
        Me.mnuEditSelectHTML.Name = "mnuEditSelectHTML"
        Me.mnuEditSelectHTML.Text = "Select HTML"
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.Text = "&Find..."
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "&View"
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Text = "Status Bar"
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "&Refresh"
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        Me.mnuToolsFeedStore.Name = "mnuToolsFeedStore"
        Me.mnuToolsFeedStore.Text = "Feed Store..."
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.mnuFileSaveXML.Name = "mnuFileSaveXML"
        Me.mnuFileSaveXML.Text = "Save as XML..."
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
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
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Text = "Edit"
        Me.EditToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TreeNewContextMenuItem.Name = "TreeNewContextMenuItem"
        Me.TreeNewContextMenuItem.Text = "New"
        Me.TreeEditContextMenuItem.Name = "TreeEditContextMenuItem"
        Me.TreeEditContextMenuItem.Text = "Edit..."
        Me.TreeDeleteContextMenuItem.Name = "TreeDeleteContextMenuItem"
        Me.TreeDeleteContextMenuItem.Text = "Delete"
        Me.FeedLatestContextMenuItem.Name = "FeedLatestContextMenuItem"
        Me.FeedLatestContextMenuItem.Text = "Get Latest"
        Me.TreeRefreshContextMenuItem.Name = "TreeRefreshContextMenuItem"
        Me.TreeRefreshContextMenuItem.Text = "Refresh"
        Me.TreePropertiesContextMenuItem.Name = "TreePropertiesContextMenuItem"
        Me.TreePropertiesContextMenuItem.Text = "Properties..."
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Text = "Send Link..."
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WebFeedToolStripMenuItem.Name = "WebFeedToolStripMenuItem"
        Me.WebFeedToolStripMenuItem.Text = "Web Feed..."
        Me.FolderToolStripMenuItem.Name = "FolderToolStripMenuItem"
        Me.FolderToolStripMenuItem.Text = "Folder..."
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.Text = "Reload"
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Text = "Clear"
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Text = "Properties..."
        Me.SelectListContextMenuItem.Name = "SelectListContextMenuItem"
        Me.SelectListContextMenuItem.Text = "Open"
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        Me.InvertSelectionToolStripMenuItem.Name = "InvertSelectionToolStripMenuItem"
        Me.InvertSelectionToolStripMenuItem.Text = "Invert Selection"
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Text = "Refresh"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Open in Browser"
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find..."
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        Me.FeedStoreToolStripMenuItem.Name = "FeedStoreToolStripMenuItem"
        Me.FeedStoreToolStripMenuItem.Text = "Feed Store..."
        Me.OptionsToolStripButton.Name = "OptionsToolStripButton"
        Me.OptionsToolStripButton.Text = "Options"
        Me.OptionsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuToolsOptions.Name = "mnuToolsOptions"
        Me.mnuToolsOptions.Text = "Options..."
        Me.OpenSelectedToolStripButton.Name = "OpenSelectedToolStripButton"
        Me.OpenSelectedToolStripButton.Text = "Open"
        Me.OpenSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "&Save"
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save &As..."
        Me.ExportListContextMenuItem.Name = "ExportListContextMenuItem"
        Me.ExportListContextMenuItem.Text = "Export..."
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy"
        Me.TreeCopyToolStripMenuItem.Name = "TreeCopyToolStripMenuItem"
        Me.TreeCopyToolStripMenuItem.Text = "Copy"
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Text = "Select &All"
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        Me.mnuEditInvertSelection.Text = "&Invert Selection"
        Me.ExportToolStripButton.Name = "ExportToolStripButton"
        Me.ExportToolStripButton.Text = "Export"
        Me.ExportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TreeFindToolStripMenuItem.Name = "TreeFindToolStripMenuItem"
        Me.TreeFindToolStripMenuItem.Text = "Find..."
        Me.FindListContextMenuItem.Name = "FindListContextMenuItem"
        Me.FindListContextMenuItem.Text = "Find..."
        Me.ShowDataXMLToolStripMenuItem.Name = "ShowDataXMLToolStripMenuItem"
        Me.ShowDataXMLToolStripMenuItem.Text = "Show Data XML"
        Me.MarkReadToolStripMenuItem.Name = "MarkReadToolStripMenuItem"
        Me.MarkReadToolStripMenuItem.Text = "Mark as Read"
        Me.MarkUnreadToolStripMenuItem.Name = "MarkUnreadToolStripMenuItem"
        Me.MarkUnreadToolStripMenuItem.Text = "Mark as Unread"
        Me.MoveToolStripButton.Name = "MoveToolStripButton"
        Me.MoveToolStripButton.Text = "Move"
        Me.MoveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuEditMove.Name = "mnuEditMove"
        Me.mnuEditMove.Text = "&Move..."
        Me.MarkDeletedToolStripMenuItem.Name = "MarkDeletedToolStripMenuItem"
        Me.MarkDeletedToolStripMenuItem.Text = "Mark as Deleted"
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.Text = "Export..."
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.Text = "Import..."
        Me.ImportToolStripButton.Name = "ImportToolStripButton"
        Me.ImportToolStripButton.Text = "Import"
        Me.ImportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TreeExportContextMenuItem.Name = "TreeExportContextMenuItem"
        Me.TreeExportContextMenuItem.Text = "Export..."
        Me.TreeImportContextMenuItem.Name = "TreeImportContextMenuItem"
        Me.TreeImportContextMenuItem.Text = "Import..."
        Me.TreeMoveToolStripMenuItem.Name = "TreeMoveToolStripMenuItem"
        Me.TreeMoveToolStripMenuItem.Text = "Move..."
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        Me.mnuFileGetLatestRefresh.Name = "mnuFileGetLatestRefresh"
        Me.mnuFileGetLatestRefresh.Text = "Refresh"
        Me.DownloadToolStripButton.Name = "DownloadToolStripButton"
        Me.DownloadToolStripButton.Text = "Download"
        Me.DownloadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Text = "Stop"
        Me.btnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFileGetLatestMerge.Name = "mnuFileGetLatestMerge"
        Me.mnuFileGetLatestMerge.Text = "Merge"
        Me.MergeToolStripMenuItem.Name = "MergeToolStripMenuItem"
        Me.MergeToolStripMenuItem.Text = "Merge"
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Text = "P&roperties..."
        Me.MainMenu1.Name = "MainMenu1"
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.CanOverflow = False
        Me.StatusStrip.Name = "StatusStrip"
        Me.ToolStripStatusLabel1.Text = "0 Items"
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel3.Text = System.Environment.MachineName
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Visible = False
        Me.mnuViewHideStatusBar.Checked = True
        Me.tmrAutoSave.Interval = 60000
        Me.CommonDialogSave.Filter = "HTML files (*.html)|*.html|XML files (*.xml)|*.xml|All files (*.*)|*.*"
        Me.imlTreeView.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTreeView.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.LargeIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.LargeIcons.ImageSize = New System.Drawing.Size(32, 32)
        '
        'tlpTitleBar: the window's title and its rule
        '
        Me.tlpTitleBar.ColumnCount = 1
        Me.tlpTitleBar.RowCount = 2
        Me.tlpTitleBar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.tlpTitleBar.Controls.Add(Me.TitleBar1, 0, 0)
        Me.tlpTitleBar.Controls.Add(Me.lblHR, 0, 1)
        Me.tlpTitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTitleBar.Name = "tlpTitleBar"
        Me.tlpTitleBar.Size = New System.Drawing.Size(900, 28)
        Me.TitleBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.Text = "RSS Feeds"
        Me.TitleBar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHR.Name = "lblHR"
        '
        'SplitContainer1: the feeds on the left, their items and the selected item on the right
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 500)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFeeds)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.trvFeeds.ContextMenuStrip = Me.TreeContextMenu
        Me.trvFeeds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvFeeds.HideSelection = False
        Me.trvFeeds.ImageList = Me.imlTreeView
        Me.trvFeeds.Name = "trvFeeds"
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(656, 500)
        Me.SplitContainer2.SplitterDistance = 200
        Me.SplitContainer2.Panel1.Controls.Add(Me.lsvItems)
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlFeedView)
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.LargeImageList = Me.LargeIcons
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'pnlFeedView: the selected item as HTML
        '
        Me.pnlFeedView.Controls.Add(Me.tlpFeed)
        Me.pnlFeedView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFeedView.Name = "pnlFeedView"
        Me.tlpFeed.ColumnCount = 1
        Me.tlpFeed.RowCount = 3
        Me.tlpFeed.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFeed.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tlpFeed.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFeed.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpFeed.Controls.Add(Me.tlpViewTitleBar, 0, 0)
        Me.tlpFeed.Controls.Add(Me.pnlHTMLReport, 0, 1)
        Me.tlpFeed.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.tlpFeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFeed.Name = "tlpFeed"
        Me.tlpViewTitleBar.ColumnCount = 1
        Me.tlpViewTitleBar.RowCount = 1
        Me.tlpViewTitleBar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpViewTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpViewTitleBar.Controls.Add(Me.ViewTitleBar, 0, 0)
        Me.tlpViewTitleBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpViewTitleBar.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpViewTitleBar.Name = "tlpViewTitleBar"
        Me.ViewTitleBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewTitleBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ViewTitleBar.Name = "ViewTitleBar"
        Me.ViewTitleBar.Text = "Feed Item"
        Me.ViewTitleBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlHTMLReport.Controls.Add(Me.WebBrowser)
        Me.pnlHTMLReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHTMLReport.Name = "pnlHTMLReport"
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Name = "WebBrowser"
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btnRefreshHTMLReport, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnOpenHTMLReport, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.btnRefreshHTMLReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefreshHTMLReport.Name = "btnRefreshHTMLReport"
        Me.btnRefreshHTMLReport.Text = "Refresh"
        Me.btnOpenHTMLReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOpenHTMLReport.Name = "btnOpenHTMLReport"
        Me.btnOpenHTMLReport.Text = "Open..."
        '
        'frmFeedMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tlpTitleBar)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.KeyPreview = True
        Me.Name = "frmFeedMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RSS Feeds"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvFeeds As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents lsvItems As EnhControls.EnhListView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNewFeedRSS As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNewFolder As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileGetLatest As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileGetLatestReload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileGetLatestClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSaveHTML As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSend As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSendLink As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectHTML As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsFeedStore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents imlTreeView As System.Windows.Forms.ImageList
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents LargeIcons As System.Windows.Forms.ImageList
    Public WithEvents CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents mnuFileSaveXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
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
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeNewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeEditContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FeedLatestContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeRefreshContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreePropertiesContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents WebFeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlFeedView As System.Windows.Forms.Panel
    Friend WithEvents SettingsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FeedStoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSelectedToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TreeFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FindListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowDataXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkUnreadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkDeletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpFeed As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents btnRefreshHTMLReport As System.Windows.Forms.Button
    Public WithEvents btnOpenHTMLReport As System.Windows.Forms.Button
    Friend WithEvents pnlHTMLReport As System.Windows.Forms.Panel
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ImportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeExportContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeImportContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeMoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileGetLatestRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents DownloadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnStop As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuFileGetLatestMerge As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MergeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents tlpViewTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ViewTitleBar As System.Windows.Forms.Button
End Class
