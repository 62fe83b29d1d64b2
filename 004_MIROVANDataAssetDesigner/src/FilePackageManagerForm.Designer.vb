Partial Public Class FilePackageManagerForm

#Region "  Component Form Stuff  "
    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally : MyBase.Dispose(disposing) : End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExportList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.mnuViewLargeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewListDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ExpTree1 = New MIROVAN.EnhControls.ExpTree()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ColumnHeaderName = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSize = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderType = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderModifyDate = New System.Windows.Forms.ColumnHeader()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExecutePackage = New System.Windows.Forms.ToolStripButton()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnRemove = New System.Windows.Forms.ToolStripButton()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.FileListView = New MIROVAN.EnhControls.EnhListView()
        Me.PackageListView = New MIROVAN.EnhControls.EnhListView()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PackageFileListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PackageFileRemoveContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileUpContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PackageFileDownContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileIncludedContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PackageFileDiscludedContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileClearAllContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileRefreshContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboFileType = New System.Windows.Forms.ComboBox()
        Me.FileListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileSelectAllContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSmallIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.btnStopExecute = New System.Windows.Forms.ToolStripButton()
        Me.tabBackup = New System.Windows.Forms.TabControl()
        Me.tabLocation = New System.Windows.Forms.TabPage()
        Me.pnlFilePackage = New System.Windows.Forms.Panel()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.btnSetLocation = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtPackageName = New System.Windows.Forms.TextBox()
        Me.chkCompressed = New System.Windows.Forms.CheckBox()
        Me.chkEncrypted = New System.Windows.Forms.CheckBox()
        Me.btnPackageLocationURI = New System.Windows.Forms.Button()
        Me.btnPackageLocation = New System.Windows.Forms.Button()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtPackageLocation = New System.Windows.Forms.TextBox()
        Me.tabLog = New System.Windows.Forms.TabPage()
        Me.txtMessageLog = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.FileTreeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandNodeTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseNodeTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindNodeTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsItemPackageLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileTypeListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BinaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRemoveFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.EncryptedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnencryptedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PackageFileInvertSelectionContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileItemsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFileItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.txtLastBy = New System.Windows.Forms.TextBox()
        Me.lblLastDate = New System.Windows.Forms.Label()
        Me.txtLastDate = New System.Windows.Forms.TextBox()
        Me.lblLastBackupBy = New System.Windows.Forms.Label()
        Me.picWarning = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveDownToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileAddContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFileBrowseContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.PackageFilePropertiesContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilePropertiesListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PackageFileTopContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PackageFileBottomContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.cbPaths = New System.Windows.Forms.ComboBox()
        Me.NavigateToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBack = New System.Windows.Forms.ToolStripButton()
        Me.btnForward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForwardFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionFileListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.PackageFileListContextMenu.SuspendLayout()
        Me.FileListContextMenu.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.tabBackup.SuspendLayout()
        Me.tabLocation.SuspendLayout()
        Me.pnlFilePackage.SuspendLayout()
        Me.tabLog.SuspendLayout()
        Me.FileTreeContextMenuStrip.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuTools, Me.mnuHelp})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpenProject, Me.mnuFileClose, Me.mnuFileOpenSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator9, Me.mnuFilePrint, Me.mnuFilePrintPreview, Me.ToolStripSeparator12, Me.mnuFileExportList, Me.ToolStripSeparator15, Me.mnuFileProperties, Me.ToolStripSeparator2, Me.mnuFileRecent, Me._mnuFileItem_13, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpenProject
        '
        Me.mnuFileOpenProject.Name = "mnuFileOpenProject"
        Me.mnuFileOpenProject.Text = "Open Project"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "Close"
        '
        'mnuFileOpenSeparator
        '
        Me.mnuFileOpenSeparator.Name = "mnuFileOpenSeparator"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save As"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "Print"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Preview"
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
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Text = "Properties"
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditAddFiles, Me.mnuEditRemoveFiles, Me.mnuEditFileItems, Me.ToolStripSeparator5, Me.mnuEditMoveUp, Me.mnuEditMoveDown, Me.mnuEditMoveTop, Me.mnuEditMoveBottom, Me.ToolStripSeparator16, Me.mnuEditSelectAll, Me.mnuEditInvertSelection, Me._mnuEditItem_5, Me.mnuEditSearch})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Text = "Select All"
        '
        'mnuEditInvertSelection
        '
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        Me.mnuEditInvertSelection.Text = "Invert Selection"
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
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewLargeIcons, Me.mnuViewSmallIcons, Me.mnuViewListDetails, Me.ToolStripSeparator1, Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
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
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsExecute, Me.ToolStripSeparator10, Me.mnuToolsItemPackageLocation})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "Tools"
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
        'mnuViewLargeIcons
        '
        Me.mnuViewLargeIcons.Name = "mnuViewLargeIcons"
        Me.mnuViewLargeIcons.Text = "View Large Icons"
        '
        'mnuViewListDetails
        '
        Me.mnuViewListDetails.Name = "mnuViewListDetails"
        Me.mnuViewListDetails.Text = "View List Details"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ExpTree1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Size = New System.Drawing.Size(950, 560)
        Me.SplitContainer1.SplitterDistance = 240
        '
        'ExpTree1
        '
        Me.ExpTree1.Name = "ExpTree1"
        Me.ExpTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpTree1.ContextMenuStrip = Me.FileTreeContextMenuStrip
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.cboFileType)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.Height = 30
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Name = "ColumnHeaderName"
        Me.ColumnHeaderName.Text = "Name"
        Me.ColumnHeaderName.Width = 200
        '
        'ColumnHeaderSize
        '
        Me.ColumnHeaderSize.Name = "ColumnHeaderSize"
        Me.ColumnHeaderSize.Text = "Size"
        Me.ColumnHeaderSize.Width = 80
        '
        'ColumnHeaderType
        '
        Me.ColumnHeaderType.Name = "ColumnHeaderType"
        Me.ColumnHeaderType.Text = "Type"
        Me.ColumnHeaderType.Width = 120
        '
        'ColumnHeaderModifyDate
        '
        Me.ColumnHeaderModifyDate.Name = "ColumnHeaderModifyDate"
        Me.ColumnHeaderModifyDate.Text = "Date Modified"
        Me.ColumnHeaderModifyDate.Width = 140
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnBack, Me.btnForward, Me.NavigateToolStripSeparator, Me.btnRefresh, Me.RefreshToolStripSeparator, Me.btnAdd, Me.btnRemove, Me.FileItemsToolStripButton, Me.ToolStripSeparator17, Me.MoveUpToolStripButton, Me.MoveDownToolStripButton, Me.EditToolStripSeparator, Me.btnExecutePackage, Me.btnStopExecute, Me.ExecuteToolStripSeparator, Me.PropertiesToolStripButton, Me.PrintToolStripButton, Me.btnPrintPreview, Me.PrintToolStripSeparator, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.ExitToolStripButton})
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Dock = System.Windows.Forms.DockStyle.Top
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
        '
        'btnRefresh
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        '
        'btnExecutePackage
        '
        Me.btnExecutePackage.Name = "btnExecutePackage"
        Me.btnExecutePackage.Text = "Execute"
        Me.btnExecutePackage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "Add"
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'btnRemove
        '
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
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
        'btnPrintPreview
        '
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Text = "Print Preview"
        Me.btnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.FileListView)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PackageListView)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tabBackup)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(706, 560)
        Me.SplitContainer2.SplitterDistance = 250
        '
        'FileListView
        '
        Me.FileListView.Name = "FileListView"
        Me.FileListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileListView.ContextMenuStrip = Me.FileListContextMenu
        Me.FileListView.SmallImageList = Me.SmallIcons
        Me.FileListView.View = System.Windows.Forms.View.Details
        Me.FileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderName, Me.ColumnHeaderSize, Me.ColumnHeaderType, Me.ColumnHeaderModifyDate})
        '
        'PackageListView
        '
        Me.PackageListView.Name = "PackageListView"
        Me.PackageListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PackageListView.ContextMenuStrip = Me.PackageFileListContextMenu
        Me.PackageListView.SmallImageList = Me.SmallIcons
        Me.PackageListView.View = System.Windows.Forms.View.Details
        Me.PackageListView.Columns.Add("Name", 160)
        Me.PackageListView.Columns.Add("Size", 70)
        Me.PackageListView.Columns.Add("Type", 60)
        Me.PackageListView.Columns.Add("Included", 60)
        Me.PackageListView.Columns.Add("File Name", 300)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "Save"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Text = "Recent"
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Text = "Properties"
        Me.PropertiesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PackageFileListContextMenu
        '
        Me.PackageFileListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PackageFileAddContextMenu, Me.PackageFileBrowseContextMenu, Me.ToolStripSeparator26, Me.PackageFileRemoveContextMenu, Me.PackageFileClearAllContextMenu, Me.ToolStripSeparator11, Me.PackageFileUpContextMenu, Me.PackageFileDownContextMenu, Me.PackageFileTopContextMenu, Me.PackageFileBottomContextMenu, Me.ToolStripSeparator3, Me.PackageFileIncludedContextMenu, Me.PackageFileDiscludedContextMenu, Me.ToolStripSeparator14, Me.FileTypeListContextMenu, Me.ToolStripSeparator24, Me.PackageFileSelectAllContextMenu, Me.PackageFileInvertSelectionContextMenu, Me.ToolStripSeparator4, Me.PackageFileRefreshContextMenu, Me.ToolStripSeparator27, Me.ExecuteContextMenuItem, Me.ToolStripSeparator18, Me.PackageFilePropertiesContextMenu, Me.ToolStripSeparator25, Me.ToolStripMenuItem13})
        Me.PackageFileListContextMenu.Name = "PackageFileListContextMenu"
        '
        'PackageFileRemoveContextMenu
        '
        Me.PackageFileRemoveContextMenu.Name = "PackageFileRemoveContextMenu"
        Me.PackageFileRemoveContextMenu.Text = "Package File Remove"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'PackageFileUpContextMenu
        '
        Me.PackageFileUpContextMenu.Name = "PackageFileUpContextMenu"
        Me.PackageFileUpContextMenu.Text = "Package File Up"
        '
        'PackageFileDownContextMenu
        '
        Me.PackageFileDownContextMenu.Name = "PackageFileDownContextMenu"
        Me.PackageFileDownContextMenu.Text = "Package File Down"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'PackageFileIncludedContextMenu
        '
        Me.PackageFileIncludedContextMenu.Name = "PackageFileIncludedContextMenu"
        Me.PackageFileIncludedContextMenu.Text = "Package File Included"
        '
        'PackageFileDiscludedContextMenu
        '
        Me.PackageFileDiscludedContextMenu.Name = "PackageFileDiscludedContextMenu"
        Me.PackageFileDiscludedContextMenu.Text = "Package File Discluded"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'PackageFileClearAllContextMenu
        '
        Me.PackageFileClearAllContextMenu.Name = "PackageFileClearAllContextMenu"
        Me.PackageFileClearAllContextMenu.Text = "Package File Clear All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'PackageFileRefreshContextMenu
        '
        Me.PackageFileRefreshContextMenu.Name = "PackageFileRefreshContextMenu"
        Me.PackageFileRefreshContextMenu.Text = "Package File Refresh"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "Cancel"
        '
        'cboFileType
        '
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'FileListContextMenu
        '
        Me.FileListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFileListContextMenu, Me.ToolStripSeparator7, Me.BackFileListContextMenu, Me.ForwardFileListContextMenu, Me.ToolStripSeparator28, Me.SelectAllFileListContextMenu, Me.InvertSelectionFileListContextMenu, Me.ToolStripSeparator13, Me.RefreshFileListContextMenu, Me.ToolStripSeparator6, Me.FilePropertiesListContextMenu, Me.ToolStripMenuItem8})
        Me.FileListContextMenu.Name = "FileListContextMenu"
        '
        'AddFileListContextMenu
        '
        Me.AddFileListContextMenu.Name = "AddFileListContextMenu"
        Me.AddFileListContextMenu.Text = "Add File List"
        '
        'SelectAllFileListContextMenu
        '
        Me.SelectAllFileListContextMenu.Name = "SelectAllFileListContextMenu"
        Me.SelectAllFileListContextMenu.Text = "Select All File List"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'RefreshFileListContextMenu
        '
        Me.RefreshFileListContextMenu.Name = "RefreshFileListContextMenu"
        Me.RefreshFileListContextMenu.Text = "Refresh File List"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Cancel"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'PackageFileSelectAllContextMenu
        '
        Me.PackageFileSelectAllContextMenu.Name = "PackageFileSelectAllContextMenu"
        Me.PackageFileSelectAllContextMenu.Text = "Package File Select All"
        '
        'mnuViewSmallIcons
        '
        Me.mnuViewSmallIcons.Name = "mnuViewSmallIcons"
        Me.mnuViewSmallIcons.Text = "View Small Icons"
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.FileNameStatusLabel, Me.ToolStripProgressBar1})
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Text = "File Name"
        '
        'BackgroundWorker1
        '
        '
        'btnStopExecute
        '
        Me.btnStopExecute.Name = "btnStopExecute"
        Me.btnStopExecute.Text = "Stop"
        Me.btnStopExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'tabBackup
        '
        Me.tabBackup.Controls.Add(Me.tabLocation)
        Me.tabBackup.Controls.Add(Me.tabLog)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabBackup.Height = 180
        '
        'tabLocation
        '
        Me.tabLocation.Controls.Add(Me.pnlFilePackage)
        Me.tabLocation.Name = "tabLocation"
        Me.tabLocation.Text = "Location"
        Me.tabLocation.UseVisualStyleBackColor = True
        '
        'pnlFilePackage
        '
        Me.pnlFilePackage.Controls.Add(Me.lblName)
        Me.pnlFilePackage.Controls.Add(Me.txtPackageName)
        Me.pnlFilePackage.Controls.Add(Me.lblLocation)
        Me.pnlFilePackage.Controls.Add(Me.txtPackageLocation)
        Me.pnlFilePackage.Controls.Add(Me.btnPackageLocation)
        Me.pnlFilePackage.Controls.Add(Me.btnPackageLocationURI)
        Me.pnlFilePackage.Controls.Add(Me.chkCompressed)
        Me.pnlFilePackage.Controls.Add(Me.chkEncrypted)
        Me.pnlFilePackage.Controls.Add(Me.btnSetLocation)
        Me.pnlFilePackage.Controls.Add(Me.btnProperties)
        Me.pnlFilePackage.Controls.Add(Me.lblLastBackupBy)
        Me.pnlFilePackage.Controls.Add(Me.txtLastBy)
        Me.pnlFilePackage.Controls.Add(Me.lblLastDate)
        Me.pnlFilePackage.Controls.Add(Me.txtLastDate)
        Me.pnlFilePackage.Controls.Add(Me.picWarning)
        Me.pnlFilePackage.Controls.Add(Me.lblWarning)
        Me.pnlFilePackage.Name = "pnlFilePackage"
        Me.pnlFilePackage.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'btnProperties
        '
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Text = "Properties"
        '
        'btnSetLocation
        '
        Me.btnSetLocation.Name = "btnSetLocation"
        Me.btnSetLocation.Text = "Set Location"
        '
        'lblWarning
        '
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.AutoSize = True
        Me.lblWarning.ForeColor = System.Drawing.Color.DarkRed
        Me.lblWarning.Text = ""
        '
        'lblName
        '
        Me.lblName.Name = "lblName"
        Me.lblName.Text = "Package name:"
        Me.lblName.AutoSize = True
        '
        'txtPackageName
        '
        Me.txtPackageName.Name = "txtPackageName"
        '
        'chkCompressed
        '
        Me.chkCompressed.Name = "chkCompressed"
        Me.chkCompressed.Text = "Compressed"
        Me.chkCompressed.AutoSize = True
        '
        'chkEncrypted
        '
        Me.chkEncrypted.Name = "chkEncrypted"
        Me.chkEncrypted.Text = "Encrypted"
        Me.chkEncrypted.AutoSize = True
        '
        'btnPackageLocationURI
        '
        Me.btnPackageLocationURI.Name = "btnPackageLocationURI"
        Me.btnPackageLocationURI.Text = "URI"
        '
        'btnPackageLocation
        '
        Me.btnPackageLocation.Name = "btnPackageLocation"
        Me.btnPackageLocation.Text = "..."
        '
        'lblLocation
        '
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Text = "Location:"
        Me.lblLocation.AutoSize = True
        '
        'txtPackageLocation
        '
        Me.txtPackageLocation.Name = "txtPackageLocation"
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
        'FileTreeContextMenuStrip
        '
        Me.FileTreeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandNodeTreeViewContextMenu, Me.CollapseNodeTreeViewContextMenu, Me.ToolStripSeparator51, Me.FindNodeTreeViewContextMenu, Me.ToolStripSeparator50, Me.RefreshTreeViewContextMenu, Me.ToolStripSeparator52, Me.ToolStripSeparator53, Me.ToolStripMenuItem2})
        Me.FileTreeContextMenuStrip.Name = "FileTreeContextMenuStrip"
        '
        'ExpandNodeTreeViewContextMenu
        '
        Me.ExpandNodeTreeViewContextMenu.Name = "ExpandNodeTreeViewContextMenu"
        Me.ExpandNodeTreeViewContextMenu.Text = "Expand Node"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        '
        'CollapseNodeTreeViewContextMenu
        '
        Me.CollapseNodeTreeViewContextMenu.Name = "CollapseNodeTreeViewContextMenu"
        Me.CollapseNodeTreeViewContextMenu.Text = "Collapse Node"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        '
        'FindNodeTreeViewContextMenu
        '
        Me.FindNodeTreeViewContextMenu.Name = "FindNodeTreeViewContextMenu"
        Me.FindNodeTreeViewContextMenu.Text = "Find Node"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        '
        'RefreshTreeViewContextMenu
        '
        Me.RefreshTreeViewContextMenu.Name = "RefreshTreeViewContextMenu"
        Me.RefreshTreeViewContextMenu.Text = "Refresh"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Cancel"
        '
        'mnuToolsItemPackageLocation
        '
        Me.mnuToolsItemPackageLocation.Name = "mnuToolsItemPackageLocation"
        Me.mnuToolsItemPackageLocation.Text = "Item Package Location"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'FileTypeListContextMenu
        '
        Me.FileTypeListContextMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoToolStripMenuItem, Me.TextToolStripMenuItem, Me.BinaryToolStripMenuItem, Me.ToolStripSeparator23, Me.EncryptedToolStripMenuItem, Me.UnencryptedToolStripMenuItem})
        Me.FileTypeListContextMenu.Name = "FileTypeListContextMenu"
        Me.FileTypeListContextMenu.Text = "File Type List"
        '
        'AutoToolStripMenuItem
        '
        Me.AutoToolStripMenuItem.Name = "AutoToolStripMenuItem"
        Me.AutoToolStripMenuItem.Text = "Auto"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Text = "Text"
        '
        'BinaryToolStripMenuItem
        '
        Me.BinaryToolStripMenuItem.Name = "BinaryToolStripMenuItem"
        Me.BinaryToolStripMenuItem.Text = "Binary"
        '
        'mnuEditAddFiles
        '
        Me.mnuEditAddFiles.Name = "mnuEditAddFiles"
        Me.mnuEditAddFiles.Text = "Add Files"
        '
        'mnuEditRemoveFiles
        '
        Me.mnuEditRemoveFiles.Name = "mnuEditRemoveFiles"
        Me.mnuEditRemoveFiles.Text = "Remove Files"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'EncryptedToolStripMenuItem
        '
        Me.EncryptedToolStripMenuItem.Name = "EncryptedToolStripMenuItem"
        Me.EncryptedToolStripMenuItem.Text = "Encrypted"
        '
        'UnencryptedToolStripMenuItem
        '
        Me.UnencryptedToolStripMenuItem.Name = "UnencryptedToolStripMenuItem"
        Me.UnencryptedToolStripMenuItem.Text = "Unencrypted"
        '
        'PackageFileInvertSelectionContextMenu
        '
        Me.PackageFileInvertSelectionContextMenu.Name = "PackageFileInvertSelectionContextMenu"
        Me.PackageFileInvertSelectionContextMenu.Text = "Package File Invert Selection"
        '
        'FileItemsToolStripButton
        '
        Me.FileItemsToolStripButton.Name = "FileItemsToolStripButton"
        Me.FileItemsToolStripButton.Text = "File Items"
        Me.FileItemsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'mnuEditFileItems
        '
        Me.mnuEditFileItems.Name = "mnuEditFileItems"
        Me.mnuEditFileItems.Text = "File Items"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.ToolStripSeparator19, Me.TextSaveToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator20, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator21, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator22, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        '
        'TextOpenToolStripMenuItem
        '
        Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
        Me.TextOpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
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
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Text = "Select"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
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
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'SmallIcons
        '
        '
        'txtLastBy
        '
        Me.txtLastBy.Name = "txtLastBy"
        '
        'lblLastDate
        '
        Me.lblLastDate.Name = "lblLastDate"
        Me.lblLastDate.Text = "Date:"
        Me.lblLastDate.AutoSize = True
        '
        'txtLastDate
        '
        Me.txtLastDate.Name = "txtLastDate"
        '
        'lblLastBackupBy
        '
        Me.lblLastBackupBy.Name = "lblLastBackupBy"
        Me.lblLastBackupBy.Text = "Last by:"
        Me.lblLastBackupBy.AutoSize = True
        '
        'picWarning
        '
        Me.picWarning.Name = "picWarning"
        Me.picWarning.Visible = False
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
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
        'EditToolStripSeparator
        '
        Me.EditToolStripSeparator.Name = "EditToolStripSeparator"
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
        'mnuToolsExecute
        '
        Me.mnuToolsExecute.Name = "mnuToolsExecute"
        Me.mnuToolsExecute.Text = "Execute"
        '
        'ExecuteContextMenuItem
        '
        Me.ExecuteContextMenuItem.Name = "ExecuteContextMenuItem"
        Me.ExecuteContextMenuItem.Text = "Execute"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'PackageFileAddContextMenu
        '
        Me.PackageFileAddContextMenu.Name = "PackageFileAddContextMenu"
        Me.PackageFileAddContextMenu.Text = "Package File Add"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'PackageFileBrowseContextMenu
        '
        Me.PackageFileBrowseContextMenu.Name = "PackageFileBrowseContextMenu"
        Me.PackageFileBrowseContextMenu.Text = "Package File Browse"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'PackageFilePropertiesContextMenu
        '
        Me.PackageFilePropertiesContextMenu.Name = "PackageFilePropertiesContextMenu"
        Me.PackageFilePropertiesContextMenu.Text = "Package File Properties"
        '
        'FilePropertiesListContextMenu
        '
        Me.FilePropertiesListContextMenu.Name = "FilePropertiesListContextMenu"
        Me.FilePropertiesListContextMenu.Text = "File Properties List"
        '
        'PackageFileTopContextMenu
        '
        Me.PackageFileTopContextMenu.Name = "PackageFileTopContextMenu"
        Me.PackageFileTopContextMenu.Text = "Package File Top"
        '
        'PackageFileBottomContextMenu
        '
        Me.PackageFileBottomContextMenu.Name = "PackageFileBottomContextMenu"
        Me.PackageFileBottomContextMenu.Text = "Package File Bottom"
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
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.cbPaths)
        Me.TableLayoutPanel2.Controls.Add(Me.btnGo)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.Height = 30
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        '
        'btnGo
        '
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGo.Text = "Go"
        '
        'cbPaths
        '
        Me.cbPaths.Name = "cbPaths"
        Me.cbPaths.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'NavigateToolStripSeparator
        '
        Me.NavigateToolStripSeparator.Name = "NavigateToolStripSeparator"
        '
        'btnBack
        '
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Text = "Back"
        Me.btnBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'btnForward
        '
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Text = "Forward"
        Me.btnForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'BackFileListContextMenu
        '
        Me.BackFileListContextMenu.Name = "BackFileListContextMenu"
        Me.BackFileListContextMenu.Text = "Back File List"
        '
        'ForwardFileListContextMenu
        '
        Me.ForwardFileListContextMenu.Name = "ForwardFileListContextMenu"
        Me.ForwardFileListContextMenu.Text = "Forward File List"
        '
        'InvertSelectionFileListContextMenu
        '
        Me.InvertSelectionFileListContextMenu.Name = "InvertSelectionFileListContextMenu"
        Me.InvertSelectionFileListContextMenu.Text = "Invert Selection File List"
        Me.tabLocation.Location = New System.Drawing.Point(6, 6)
        Me.tabLocation.Size = New System.Drawing.Size(200, 100)
        Me.tabLog.Location = New System.Drawing.Point(212, 6)
        Me.tabLog.Size = New System.Drawing.Size(200, 100)
        Me.lblName.Location = New System.Drawing.Point(8, 11)
        Me.lblName.Size = New System.Drawing.Size(90, 17)
        Me.txtPackageName.Location = New System.Drawing.Point(104, 8)
        Me.txtPackageName.Size = New System.Drawing.Size(300, 21)
        Me.lblLocation.Location = New System.Drawing.Point(8, 38)
        Me.lblLocation.Size = New System.Drawing.Size(90, 17)
        Me.txtPackageLocation.Location = New System.Drawing.Point(104, 35)
        Me.txtPackageLocation.Size = New System.Drawing.Size(300, 21)
        Me.btnPackageLocation.Location = New System.Drawing.Point(410, 34)
        Me.btnPackageLocation.Size = New System.Drawing.Size(30, 23)
        Me.btnPackageLocationURI.Location = New System.Drawing.Point(446, 34)
        Me.btnPackageLocationURI.Size = New System.Drawing.Size(40, 23)
        Me.chkCompressed.Location = New System.Drawing.Point(104, 62)
        Me.chkCompressed.Size = New System.Drawing.Size(100, 20)
        Me.chkEncrypted.Location = New System.Drawing.Point(210, 62)
        Me.chkEncrypted.Size = New System.Drawing.Size(100, 20)
        Me.btnSetLocation.Location = New System.Drawing.Point(410, 60)
        Me.btnSetLocation.Size = New System.Drawing.Size(80, 23)
        Me.btnProperties.Location = New System.Drawing.Point(496, 60)
        Me.btnProperties.Size = New System.Drawing.Size(80, 23)
        Me.lblLastBackupBy.Location = New System.Drawing.Point(8, 92)
        Me.lblLastBackupBy.Size = New System.Drawing.Size(90, 17)
        Me.txtLastBy.Location = New System.Drawing.Point(104, 89)
        Me.txtLastBy.Size = New System.Drawing.Size(150, 21)
        Me.lblLastDate.Location = New System.Drawing.Point(260, 92)
        Me.lblLastDate.Size = New System.Drawing.Size(60, 17)
        Me.txtLastDate.Location = New System.Drawing.Point(324, 89)
        Me.txtLastDate.Size = New System.Drawing.Size(150, 21)
        Me.picWarning.Location = New System.Drawing.Point(8, 118)
        Me.picWarning.Size = New System.Drawing.Size(16, 16)
        Me.lblWarning.Location = New System.Drawing.Point(30, 118)
        Me.lblWarning.Size = New System.Drawing.Size(400, 17)
        '
        'Form
        '
        Me.ClientSize = New System.Drawing.Size(950, 650)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FilePackageManagerForm"
        Me.Text = "File Package Manager"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.PerformLayout()
        Me.FileTreeContextMenuStrip.ResumeLayout(False)
        Me.FileTreeContextMenuStrip.PerformLayout()
        Me.tabLog.ResumeLayout(False)
        Me.pnlFilePackage.ResumeLayout(False)
        Me.tabLocation.ResumeLayout(False)
        Me.tabBackup.ResumeLayout(False)
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.FileListContextMenu.ResumeLayout(False)
        Me.FileListContextMenu.PerformLayout()
        Me.PackageFileListContextMenu.ResumeLayout(False)
        Me.PackageFileListContextMenu.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub


    Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExportList As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSearch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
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
    Public WithEvents mnuViewLargeIcons As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewListDetails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ExpTree1 As MIROVAN.EnhControls.ExpTree
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderModifyDate As System.Windows.Forms.ColumnHeader
    Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Private WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnExecutePackage As System.Windows.Forms.ToolStripButton
    Private WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents FileListView As MIROVAN.EnhControls.EnhListView
    Friend WithEvents PackageListView As MIROVAN.EnhControls.EnhListView
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PackageFileListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PackageFileRemoveContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileUpContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PackageFileDownContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileIncludedContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PackageFileDiscludedContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileClearAllContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileRefreshContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboFileType As System.Windows.Forms.ComboBox
    Friend WithEvents FileListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileSelectAllContextMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewSmallIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabBackup As System.Windows.Forms.TabControl
    Friend WithEvents tabLocation As System.Windows.Forms.TabPage
    Friend WithEvents pnlFilePackage As System.Windows.Forms.Panel
    Public WithEvents btnProperties As System.Windows.Forms.Button
    Friend WithEvents btnSetLocation As System.Windows.Forms.Button
    Public WithEvents lblWarning As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtPackageName As System.Windows.Forms.TextBox
    Friend WithEvents chkCompressed As System.Windows.Forms.CheckBox
    Friend WithEvents chkEncrypted As System.Windows.Forms.CheckBox
    Public WithEvents btnPackageLocationURI As System.Windows.Forms.Button
    Public WithEvents btnPackageLocation As System.Windows.Forms.Button
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents txtPackageLocation As System.Windows.Forms.TextBox
    Friend WithEvents tabLog As System.Windows.Forms.TabPage
    Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
    Private WithEvents FileTreeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExpandNodeTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseNodeTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindNodeTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsItemPackageLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileTypeListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BinaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRemoveFiles As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncryptedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnencryptedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PackageFileInvertSelectionContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FileItemsToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFileItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents txtLastBy As System.Windows.Forms.TextBox
    Public WithEvents lblLastDate As System.Windows.Forms.Label
    Public WithEvents txtLastDate As System.Windows.Forms.TextBox
    Public WithEvents lblLastBackupBy As System.Windows.Forms.Label
    Friend WithEvents picWarning As System.Windows.Forms.PictureBox
    Public WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveDownToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditMoveUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveDown As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuToolsExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileAddContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFileBrowseContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PackageFilePropertiesContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilePropertiesListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PackageFileTopContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PackageFileBottomContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents cbPaths As System.Windows.Forms.ComboBox
    Private WithEvents NavigateToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnBack As System.Windows.Forms.ToolStripButton
    Private WithEvents btnForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForwardFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionFileListContextMenu As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
