<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordManagementForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvExplorer = New System.Windows.Forms.TreeView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuFileItem_15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusItemsCount = New System.Windows.Forms.ToolStripStatusLabel()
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
        Me.OpenFileToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeNewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeEditContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeRefreshContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreePropertiesContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NewFileContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFolderContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeMoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.PDFToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditItemToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewReportItemButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NewFileToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFolderToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusDataSourceName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MoveUpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveDownToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.UpDownToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeMoveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlClipboard = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lsvItems = New EnhControls.EnhListView()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuExportList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExportList = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCopyPassword = New System.Windows.Forms.Button()
        Me.btnCopyUser = New System.Windows.Forms.Button()
        Me.pnlPasswordDetails = New System.Windows.Forms.Panel()
        Me.txtPasswordDetails = New EnhControls.TextReport()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowPassword = New System.Windows.Forms.CheckBox()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.MoveItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPrintBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSettingsAndOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.EncryptionToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tmrCopy = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCopyURL = New System.Windows.Forms.Button()
        Me.TextCopyURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsBackupFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSecurityReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveTopItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveBottomItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveTopTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveBottomTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.TreeContextMenu.SuspendLayout()
        Me.tlpTitleBar.SuspendLayout()
        Me.pnlClipboard.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlPasswordDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvExplorer)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 480)
        Me.SplitContainer1.SplitterDistance = 220
        '
        'trvExplorer
        '
        Me.trvExplorer.Name = "trvExplorer"
        Me.trvExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvExplorer.ContextMenuStrip = Me.TreeContextMenu
        Me.trvExplorer.ImageList = Me.imlTreeView
        Me.trvExplorer.HideSelection = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuTools, Me.mnuHelp})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpenProject, Me.mnuFileOpenSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileClose, Me._mnuFileItem_9, Me.mnuFileExportList, Me.mnuFileBackup, Me.mnuFileProperties, Me._mnuFileItem_13, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me._mnuFileItem_15, Me.mnuFileRecent, Me.ToolStripSeparator9, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "File"
        '
        '_mnuFileItem_9
        '
        Me._mnuFileItem_9.Name = "_mnuFileItem_9"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Preview"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "Print"
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        '
        '_mnuFileItem_15
        '
        Me._mnuFileItem_15.Name = "_mnuFileItem_15"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditNew, Me.mnuEditItem, Me.mnuEditDelete, Me.ToolStripSeparator3, Me.mnuEditCopy, Me._mnuEditItem_5, Me.mnuEditSelectAll, Me.mnuEditInvertSelection, Me.ToolStripSeparator14, Me.mnuEditSearch, Me.ToolStripSeparator21, Me.mnuEditMove, Me.mnuEditMoveUp, Me.mnuEditMoveDown, Me.mnuEditMoveTop, Me.mnuEditMoveBottom})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "Copy"
        '
        '_mnuEditItem_5
        '
        Me._mnuEditItem_5.Name = "_mnuEditItem_5"
        '
        'mnuEditSearch
        '
        Me.mnuEditSearch.Name = "mnuEditSearch"
        Me.mnuEditSearch.Text = "Search"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "View"
        '
        'mnuViewHideStatusBar
        '
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Text = "View Hide Status Bar"
        Me.mnuViewHideStatusBar.CheckOnClick = True
        '
        '_mnuView_12
        '
        Me._mnuView_12.Name = "_mnuView_12"
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "View Refresh"
        '
        'imlTreeView
        '
        '
        'CommonDialogSave
        '
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusItemsCount, Me.StatusDataSourceName})
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'StatusItemsCount
        '
        Me.StatusItemsCount.Name = "StatusItemsCount"
        Me.StatusItemsCount.Text = "Items: 0"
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
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.NewReportItemButton, Me.OpenFileToolStripButton, Me.SaveToolStripButton, Me.EditToolStripSeparator, Me.EditItemToolStripButton, Me.DeleteToolStripButton, Me.CopyToolStripButton, Me.FindToolStripSeparator, Me.SearchToolStripButton, Me.MoveToolStripSeparator, Me.MoveToolStripButton, Me.MoveUpToolStripButton, Me.MoveDownToolStripButton, Me.UpDownToolStripSeparator, Me.RefreshToolStripButton, Me.PropertiesToolStripSeparator, Me.PropertiesToolStripButton, Me.PDFToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.EncryptionToolStripSeparator, Me.ExitToolStripButton})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        '
        'OpenFileToolStripButton
        '
        Me.OpenFileToolStripButton.Name = "OpenFileToolStripButton"
        Me.OpenFileToolStripButton.Text = "Open File"
        Me.OpenFileToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        '
        'TreeContextMenu
        '
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreeNewContextMenuItem, Me.TreeEditContextMenuItem, Me.TreeDeleteContextMenuItem, Me.TreeContextMenuItem4, Me.TreeCopyToolStripMenuItem, Me.TreeFindToolStripMenuItem, Me.ToolStripSeparator13, Me.TreeMoveToolStripMenuItem, Me.TreeMoveToolStripSeparator, Me.MoveUpTreeContextMenu, Me.MoveDownTreeContextMenu, Me.MoveTopTreeContextMenu, Me.MoveBottomTreeContextMenu, Me.TreeContextMenuItem9, Me.TreeRefreshContextMenuItem, Me.TreeContextMenuItem11, Me.TreePropertiesContextMenuItem})
        Me.TreeContextMenu.Name = "TreeContextMenu"
        '
        'TreeNewContextMenuItem
        '
        Me.TreeNewContextMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileContextMenuItem, Me.NewFolderContextMenuItem})
        Me.TreeNewContextMenuItem.Name = "TreeNewContextMenuItem"
        Me.TreeNewContextMenuItem.Text = "New"
        '
        'TreeEditContextMenuItem
        '
        Me.TreeEditContextMenuItem.Name = "TreeEditContextMenuItem"
        Me.TreeEditContextMenuItem.Text = "Edit"
        '
        'TreeDeleteContextMenuItem
        '
        Me.TreeDeleteContextMenuItem.Name = "TreeDeleteContextMenuItem"
        Me.TreeDeleteContextMenuItem.Text = "Delete"
        '
        'TreeContextMenuItem4
        '
        Me.TreeContextMenuItem4.Name = "TreeContextMenuItem4"
        '
        'TreeRefreshContextMenuItem
        '
        Me.TreeRefreshContextMenuItem.Name = "TreeRefreshContextMenuItem"
        Me.TreeRefreshContextMenuItem.Text = "Refresh"
        '
        'TreeContextMenuItem9
        '
        Me.TreeContextMenuItem9.Name = "TreeContextMenuItem9"
        '
        'TreePropertiesContextMenuItem
        '
        Me.TreePropertiesContextMenuItem.Name = "TreePropertiesContextMenuItem"
        Me.TreePropertiesContextMenuItem.Text = "Properties"
        '
        'TreeContextMenuItem11
        '
        Me.TreeContextMenuItem11.Name = "TreeContextMenuItem11"
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Text = "Invert Selection"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'NewFileContextMenuItem
        '
        Me.NewFileContextMenuItem.Name = "NewFileContextMenuItem"
        Me.NewFileContextMenuItem.Text = "Password"
        '
        'NewFolderContextMenuItem
        '
        Me.NewFolderContextMenuItem.Name = "NewFolderContextMenuItem"
        Me.NewFolderContextMenuItem.Text = "Folder"
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Text = "Properties"
        '
        'SearchToolStripButton
        '
        Me.SearchToolStripButton.Name = "SearchToolStripButton"
        Me.SearchToolStripButton.Text = "Search"
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Setup"
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save As"
        '
        'EditToolStripSeparator
        '
        Me.EditToolStripSeparator.Name = "EditToolStripSeparator"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'TreeCopyToolStripMenuItem
        '
        Me.TreeCopyToolStripMenuItem.Name = "TreeCopyToolStripMenuItem"
        Me.TreeCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Text = "Select All"
        '
        'TreeFindToolStripMenuItem
        '
        Me.TreeFindToolStripMenuItem.Name = "TreeFindToolStripMenuItem"
        Me.TreeFindToolStripMenuItem.Text = "Find"
        '
        'MoveToolStripButton
        '
        Me.MoveToolStripButton.Name = "MoveToolStripButton"
        Me.MoveToolStripButton.Text = "Move"
        Me.MoveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'MoveToolStripSeparator
        '
        Me.MoveToolStripSeparator.Name = "MoveToolStripSeparator"
        '
        'mnuEditMove
        '
        Me.mnuEditMove.Name = "mnuEditMove"
        Me.mnuEditMove.Text = "Move"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'TreeMoveToolStripMenuItem
        '
        Me.TreeMoveToolStripMenuItem.Name = "TreeMoveToolStripMenuItem"
        Me.TreeMoveToolStripMenuItem.Text = "Move"
        '
        'tmrAutoSave
        '
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Text = "Properties"
        '
        'tlpTitleBar
        '
        Me.tlpTitleBar.Controls.Add(Me.TitleBar1)
        Me.tlpTitleBar.Controls.Add(Me.lblHR)
        Me.tlpTitleBar.Name = "tlpTitleBar"
        Me.tlpTitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTitleBar.ColumnCount = 1
        Me.tlpTitleBar.RowCount = 2
        Me.tlpTitleBar.Height = 30
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        '
        'TitleBar1
        '
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleBar1.AutoSize = True
        Me.TitleBar1.AutoSize = False
        Me.TitleBar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TitleBar1.Text = "Password Management"
        '
        'PDFToolStripSeparator
        '
        Me.PDFToolStripSeparator.Name = "PDFToolStripSeparator"
        '
        'SmallIcons
        '
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "Close"
        '
        'mnuFileOpenProject
        '
        Me.mnuFileOpenProject.Name = "mnuFileOpenProject"
        Me.mnuFileOpenProject.Text = "Open Project"
        '
        'mnuFileOpenSeparator
        '
        Me.mnuFileOpenSeparator.Name = "mnuFileOpenSeparator"
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Text = "Recent"
        '
        'EditItemToolStripButton
        '
        Me.EditItemToolStripButton.Name = "EditItemToolStripButton"
        Me.EditItemToolStripButton.Text = "Edit"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'PageSetupDialog
        '
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'NewReportItemButton
        '
        Me.NewReportItemButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileToolStripButton, Me.NewFolderToolStripButton})
        Me.NewReportItemButton.Name = "NewReportItemButton"
        Me.NewReportItemButton.Text = "New Item"
        Me.NewReportItemButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'NewFileToolStripButton
        '
        Me.NewFileToolStripButton.Name = "NewFileToolStripButton"
        Me.NewFileToolStripButton.Text = "Password"
        '
        'NewFolderToolStripButton
        '
        Me.NewFolderToolStripButton.Name = "NewFolderToolStripButton"
        Me.NewFolderToolStripButton.Text = "Folder"
        '
        'mnuEditNew
        '
        Me.mnuEditNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileToolStripMenuItem, Me.NewFolderToolStripMenuItem})
        Me.mnuEditNew.Name = "mnuEditNew"
        Me.mnuEditNew.Text = "New"
        '
        'mnuEditItem
        '
        Me.mnuEditItem.Name = "mnuEditItem"
        Me.mnuEditItem.Text = "Item"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Text = "Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'NewFileToolStripMenuItem
        '
        Me.NewFileToolStripMenuItem.Name = "NewFileToolStripMenuItem"
        Me.NewFileToolStripMenuItem.Text = "Password"
        '
        'NewFolderToolStripMenuItem
        '
        Me.NewFolderToolStripMenuItem.Name = "NewFolderToolStripMenuItem"
        Me.NewFolderToolStripMenuItem.Text = "Folder"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "New"
        '
        'StatusDataSourceName
        '
        Me.StatusDataSourceName.Name = "StatusDataSourceName"
        Me.StatusDataSourceName.Text = "Status Data Source Name"
        '
        'MoveUpToolStripButton
        '
        Me.MoveUpToolStripButton.Name = "MoveUpToolStripButton"
        Me.MoveUpToolStripButton.Text = "Move Up"
        Me.MoveUpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'MoveDownToolStripButton
        '
        Me.MoveDownToolStripButton.Name = "MoveDownToolStripButton"
        Me.MoveDownToolStripButton.Text = "Move Down"
        Me.MoveDownToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'UpDownToolStripSeparator
        '
        Me.UpDownToolStripSeparator.Name = "UpDownToolStripSeparator"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'mnuEditMoveUp
        '
        Me.mnuEditMoveUp.Name = "mnuEditMoveUp"
        Me.mnuEditMoveUp.Text = "Move Up"
        '
        'mnuEditMoveDown
        '
        Me.mnuEditMoveDown.Name = "mnuEditMoveDown"
        Me.mnuEditMoveDown.Text = "Move Down"
        '
        'TreeMoveToolStripSeparator
        '
        Me.TreeMoveToolStripSeparator.Name = "TreeMoveToolStripSeparator"
        '
        'MoveUpTreeContextMenu
        '
        Me.MoveUpTreeContextMenu.Name = "MoveUpTreeContextMenu"
        Me.MoveUpTreeContextMenu.Text = "Move Up Tree"
        '
        'MoveDownTreeContextMenu
        '
        Me.MoveDownTreeContextMenu.Name = "MoveDownTreeContextMenu"
        Me.MoveDownTreeContextMenu.Text = "Move Down Tree"
        '
        'pnlClipboard
        '
        Me.pnlClipboard.Controls.Add(Me.lblStatus)
        Me.pnlClipboard.Controls.Add(Me.Label1)
        Me.pnlClipboard.Name = "pnlClipboard"
        Me.pnlClipboard.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlClipboard.Height = 24
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.AutoSize = True
        Me.lblStatus.AutoSize = False
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Text = ""
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Text = "Clipboard:"
        Me.Label1.AutoSize = True
        Me.Label1.AutoSize = False
        Me.Label1.Width = 70
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lsvItems)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel9)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(676, 480)
        Me.SplitContainer2.SplitterDistance = 300
        '
        'lsvItems
        '
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItemContextMenuItem, Me.EditItemContextMenuItem, Me.DeleteItemContextMenuItem, Me.ToolStripSeparator2, Me.CopyItemContextMenuItem, Me.ToolStripSeparator4, Me.FindListContextMenuItem, Me.ToolStripSeparator6, Me.MoveItemContextMenuItem, Me.ToolStripSeparator17, Me.MoveUpItemContextMenuItem, Me.MoveDownItemContextMenuItem, Me.MoveTopItemContextMenuItem, Me.MoveBottomItemContextMenuItem, Me.ToolStripSeparator10, Me.RefreshListContextMenuItem, Me.ToolStripSeparator11, Me.ContextMenuExportList, Me.ToolStripSeparator12, Me.TreeContextMenuItem12, Me.ListContextMenuItem12, Me.ToolStripSeparator1, Me.PropertiesItemContextMenuItem})
        Me.ListContextMenu.Name = "ListContextMenu"
        '
        'NewItemContextMenuItem
        '
        Me.NewItemContextMenuItem.Name = "NewItemContextMenuItem"
        Me.NewItemContextMenuItem.Text = "New Item"
        '
        'EditItemContextMenuItem
        '
        Me.EditItemContextMenuItem.Name = "EditItemContextMenuItem"
        Me.EditItemContextMenuItem.Text = "Edit Item"
        '
        'DeleteItemContextMenuItem
        '
        Me.DeleteItemContextMenuItem.Name = "DeleteItemContextMenuItem"
        Me.DeleteItemContextMenuItem.Text = "Delete Item"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'CopyItemContextMenuItem
        '
        Me.CopyItemContextMenuItem.Name = "CopyItemContextMenuItem"
        Me.CopyItemContextMenuItem.Text = "Copy Item"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'FindListContextMenuItem
        '
        Me.FindListContextMenuItem.Name = "FindListContextMenuItem"
        Me.FindListContextMenuItem.Text = "Find List"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'RefreshListContextMenuItem
        '
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Text = "Refresh List"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'PropertiesItemContextMenuItem
        '
        Me.PropertiesItemContextMenuItem.Name = "PropertiesItemContextMenuItem"
        Me.PropertiesItemContextMenuItem.Text = "Properties Item"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'TreeContextMenuItem12
        '
        Me.TreeContextMenuItem12.Name = "TreeContextMenuItem12"
        Me.TreeContextMenuItem12.Text = "Select All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ContextMenuExportList
        '
        Me.ContextMenuExportList.Name = "ContextMenuExportList"
        Me.ContextMenuExportList.Text = "Context Menu Export List"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'mnuFileExportList
        '
        Me.mnuFileExportList.Name = "mnuFileExportList"
        Me.mnuFileExportList.Text = "Export List"
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextCopyUserToolStripMenuItem, Me.TextCopyPasswordToolStripMenuItem, Me.TextCopyURLToolStripMenuItem, Me.ToolStripSeparator16, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator20, Me.SecurityReportToolStripMenuItem, Me.ToolStripSeparator5, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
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
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'TextCopyPasswordToolStripMenuItem
        '
        Me.TextCopyPasswordToolStripMenuItem.Name = "TextCopyPasswordToolStripMenuItem"
        Me.TextCopyPasswordToolStripMenuItem.Text = "Copy Password"
        '
        'TextCopyUserToolStripMenuItem
        '
        Me.TextCopyUserToolStripMenuItem.Name = "TextCopyUserToolStripMenuItem"
        Me.TextCopyUserToolStripMenuItem.Text = "Copy User"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Controls.Add(Me.pnlPasswordDetails)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.btnCopyUser)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCopyPassword)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCopyURL)
        Me.TableLayoutPanel1.Controls.Add(Me.chkShowPassword)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        '
        'btnCopyPassword
        '
        Me.btnCopyPassword.Name = "btnCopyPassword"
        Me.btnCopyPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCopyPassword.Text = "Copy Password"
        '
        'btnCopyUser
        '
        Me.btnCopyUser.Name = "btnCopyUser"
        Me.btnCopyUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCopyUser.Text = "Copy User"
        '
        'pnlPasswordDetails
        '
        Me.pnlPasswordDetails.Controls.Add(Me.txtPasswordDetails)
        Me.pnlPasswordDetails.Name = "pnlPasswordDetails"
        Me.pnlPasswordDetails.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'txtPasswordDetails
        '
        Me.txtPasswordDetails.Name = "txtPasswordDetails"
        Me.txtPasswordDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPasswordDetails.ContextMenuStrip = Me.TextContextMenuStrip
        '
        'mnuEditInvertSelection
        '
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        Me.mnuEditInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'MoveUpItemContextMenuItem
        '
        Me.MoveUpItemContextMenuItem.Name = "MoveUpItemContextMenuItem"
        Me.MoveUpItemContextMenuItem.Text = "Move Up Item"
        '
        'MoveDownItemContextMenuItem
        '
        Me.MoveDownItemContextMenuItem.Name = "MoveDownItemContextMenuItem"
        Me.MoveDownItemContextMenuItem.Text = "Move Down Item"
        '
        'ToolTip1
        '
        '
        'chkShowPassword
        '
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkShowPassword.Text = "Show Password"
        Me.chkShowPassword.AutoSize = True
        '
        'lblHR
        '
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHR.AutoSize = True
        Me.lblHR.AutoSize = False
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Text = ""
        '
        'MoveItemContextMenuItem
        '
        Me.MoveItemContextMenuItem.Name = "MoveItemContextMenuItem"
        Me.MoveItemContextMenuItem.Text = "Move Item"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsPrintBackup, Me.mnuToolsBackupFile, Me.ToolStripSeparator18, Me.mnuToolsSecurityReport, Me.ToolStripSeparator15, Me.EncryptionToolStripButton, Me.ToolStripSeparator7, Me.mnuToolsSettingsAndOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsPrintBackup
        '
        Me.mnuToolsPrintBackup.Name = "mnuToolsPrintBackup"
        Me.mnuToolsPrintBackup.Text = "Print Backup"
        '
        'mnuToolsSettingsAndOptions
        '
        Me.mnuToolsSettingsAndOptions.Name = "mnuToolsSettingsAndOptions"
        Me.mnuToolsSettingsAndOptions.Text = "Settings And Options"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'EncryptionToolStripButton
        '
        Me.EncryptionToolStripButton.Name = "EncryptionToolStripButton"
        Me.EncryptionToolStripButton.Text = "Encryption Settings"
        '
        'EncryptionToolStripSeparator
        '
        Me.EncryptionToolStripSeparator.Name = "EncryptionToolStripSeparator"
        '
        'tmrCopy
        '
        Me.tmrCopy.Interval = 1000
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'mnuFileBackup
        '
        Me.mnuFileBackup.Name = "mnuFileBackup"
        Me.mnuFileBackup.Text = "Backup"
        '
        'btnCopyURL
        '
        Me.btnCopyURL.Name = "btnCopyURL"
        Me.btnCopyURL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCopyURL.Text = "Copy URL"
        '
        'TextCopyURLToolStripMenuItem
        '
        Me.TextCopyURLToolStripMenuItem.Name = "TextCopyURLToolStripMenuItem"
        Me.TextCopyURLToolStripMenuItem.Text = "Copy URL"
        '
        'mnuToolsBackupFile
        '
        Me.mnuToolsBackupFile.Name = "mnuToolsBackupFile"
        Me.mnuToolsBackupFile.Text = "Backup File"
        '
        'mnuToolsSecurityReport
        '
        Me.mnuToolsSecurityReport.Name = "mnuToolsSecurityReport"
        Me.mnuToolsSecurityReport.Text = "Security Report"
        '
        'SecurityReportToolStripMenuItem
        '
        Me.SecurityReportToolStripMenuItem.Name = "SecurityReportToolStripMenuItem"
        Me.SecurityReportToolStripMenuItem.Text = "Security Report"
        '
        'mnuEditMoveTop
        '
        Me.mnuEditMoveTop.Name = "mnuEditMoveTop"
        Me.mnuEditMoveTop.Text = "Move Top"
        '
        'mnuEditMoveBottom
        '
        Me.mnuEditMoveBottom.Name = "mnuEditMoveBottom"
        Me.mnuEditMoveBottom.Text = "Move Bottom"
        '
        'MoveTopItemContextMenuItem
        '
        Me.MoveTopItemContextMenuItem.Name = "MoveTopItemContextMenuItem"
        Me.MoveTopItemContextMenuItem.Text = "Move Top Item"
        '
        'MoveBottomItemContextMenuItem
        '
        Me.MoveBottomItemContextMenuItem.Name = "MoveBottomItemContextMenuItem"
        Me.MoveBottomItemContextMenuItem.Text = "Move Bottom Item"
        '
        'MoveTopTreeContextMenu
        '
        Me.MoveTopTreeContextMenu.Name = "MoveTopTreeContextMenu"
        Me.MoveTopTreeContextMenu.Text = "Move Top Tree"
        '
        'MoveBottomTreeContextMenu
        '
        Me.MoveBottomTreeContextMenu.Name = "MoveBottomTreeContextMenu"
        Me.MoveBottomTreeContextMenu.Text = "Move Bottom Tree"
        '
        'Form
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnlClipboard)
        Me.Controls.Add(Me.tlpTitleBar)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusStrip)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "PasswordManagementForm"
        Me.Text = "Password Management"
        Me.pnlPasswordDetails.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ListContextMenu.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.pnlClipboard.ResumeLayout(False)
        Me.tlpTitleBar.ResumeLayout(False)
        Me.TreeContextMenu.ResumeLayout(False)
        Me.TreeContextMenu.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub


    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvExplorer As System.Windows.Forms.TreeView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuFileItem_15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSearch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents imlTreeView As System.Windows.Forms.ImageList
    Public WithEvents CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusItemsCount As System.Windows.Forms.ToolStripStatusLabel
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
    Friend WithEvents OpenFileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeNewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeEditContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeRefreshContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreePropertiesContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewFileContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFolderContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TreeFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeMoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents PDFToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditItemToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewReportItemButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NewFileToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFolderToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusDataSourceName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MoveUpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveDownToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UpDownToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditMoveUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeMoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pnlClipboard As System.Windows.Forms.Panel
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents lsvItems As EnhControls.EnhListView
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuExportList As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExportList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents btnCopyPassword As System.Windows.Forms.Button
    Public WithEvents btnCopyUser As System.Windows.Forms.Button
    Friend WithEvents pnlPasswordDetails As System.Windows.Forms.Panel
    Friend WithEvents txtPasswordDetails As EnhControls.TextReport
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents chkShowPassword As System.Windows.Forms.CheckBox
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents MoveItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsPrintBackup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncryptionToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncryptionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrCopy As System.Windows.Forms.Timer
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileBackup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnCopyURL As System.Windows.Forms.Button
    Friend WithEvents TextCopyURLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsBackupFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsSecurityReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MoveTopItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MoveBottomItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MoveTopTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MoveBottomTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
End Class
