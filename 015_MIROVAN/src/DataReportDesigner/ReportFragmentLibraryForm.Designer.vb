Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportFragmentLibraryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportFragmentLibraryForm))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.trvFolders = New System.Windows.Forms.TreeView()
        Me.TitleBar = New MIROVAN.EnhControls.TitleBar()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsNewStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemCountToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StorePathToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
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
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ImportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExportToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeNewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeEditContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeMoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeExportContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeImportContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeRefreshContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreePropertiesContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StoreToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StoreOpionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemPropertiesContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FragmentSelectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FragmentSelectorToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SelectorToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenu.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.TreeContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 53)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvFolders)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TitleBar)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lsvItems)
        Me.SplitContainer1.Size = New System.Drawing.Size(321, 353)
        Me.SplitContainer1.SplitterDistance = 107
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 4
        Me.SplitContainer1.TabStop = False
        '
        'lsvItems
        '
        Me.lsvItems.AllowColumnReorder = True
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.LabelEdit = True
        Me.lsvItems.LargeImageList = Me.LargeIcons
        Me.lsvItems.Location = New System.Drawing.Point(0, 0)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.ShowItemToolTips = True
        Me.lsvItems.Size = New System.Drawing.Size(314, 345)
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.TabIndex = 0
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItemContextMenuItem, Me.EditItemContextMenuItem, Me.DeleteItemContextMenuItem, Me.ToolStripSeparator3, Me.CopyItemContextMenuItem, Me.MoveItemContextMenuItem, Me.ToolStripSeparator20, Me.mnuFileExport, Me.mnuFileImport, Me.ExportListContextMenuItem, Me.ToolStripSeparator10})
        Me.ListContextMenu.Name = "ListContextMenu"
        Me.ListContextMenu.Size = New System.Drawing.Size(153, 236)
        '
        'NewItemContextMenuItem
        '
        Me.NewItemContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Add
        Me.NewItemContextMenuItem.Name = "NewItemContextMenuItem"
        Me.NewItemContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewItemContextMenuItem.Text = "&New Item"
        '
        'EditItemContextMenuItem
        '
        Me.EditItemContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Edit
        Me.EditItemContextMenuItem.Name = "EditItemContextMenuItem"
        Me.EditItemContextMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.EditItemContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EditItemContextMenuItem.Text = "&Edit Item"
        '
        'DeleteItemContextMenuItem
        '
        Me.DeleteItemContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Delete
        Me.DeleteItemContextMenuItem.Name = "DeleteItemContextMenuItem"
        Me.DeleteItemContextMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteItemContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteItemContextMenuItem.Text = "&Delete Item"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'CopyItemContextMenuItem
        '
        Me.CopyItemContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Copy
        Me.CopyItemContextMenuItem.Name = "CopyItemContextMenuItem"
        Me.CopyItemContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyItemContextMenuItem.Text = "Copy Item"
        '
        'MoveItemContextMenuItem
        '
        Me.MoveItemContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Move
        Me.MoveItemContextMenuItem.Name = "MoveItemContextMenuItem"
        Me.MoveItemContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MoveItemContextMenuItem.Text = "Move Item"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(149, 6)
        '
        'mnuFileExport
        '
        Me.mnuFileExport.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileExport.Text = "E&xport..."
        '
        'mnuFileImport
        '
        Me.mnuFileImport.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileImport.Name = "mnuFileImport"
        Me.mnuFileImport.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileImport.Text = "Import..."
        '
        'ExportListContextMenuItem
        '
        Me.ExportListContextMenuItem.Name = "ExportListContextMenuItem"
        Me.ExportListContextMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportListContextMenuItem.Text = "&Import"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(149, 6)
        '
        'trvFolders
        '
        Me.trvFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvFolders.HideSelection = False
        Me.trvFolders.Location = New System.Drawing.Point(0, 20)
        Me.trvFolders.Name = "trvFolders"
        Me.trvFolders.Size = New System.Drawing.Size(105, 332)
        Me.trvFolders.TabIndex = 2
        '
        'TitleBar
        '
        Me.TitleBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleBar.Location = New System.Drawing.Point(0, 0)
        Me.TitleBar.Name = "TitleBar"
        Me.TitleBar.ShowBorders = False
        Me.TitleBar.Size = New System.Drawing.Size(105, 19)
        Me.TitleBar.TabIndex = 1
        Me.TitleBar.Text = "Store Folders"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuTools, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(322, 24)
        Me.MainMenu1.TabIndex = 5
        Me.MainMenu1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileEdit, Me.mnuFileDelete, Me._mnuFileItem_3, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator1, Me.mnuFileClose, Me.ToolStripSeparator2, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me._mnuFileItem_13, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewItem, Me.mnuFileNewFolder})
        Me.mnuFileNew.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileNewItem
        '
        Me.mnuFileNewItem.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileNewItem.Name = "mnuFileNewItem"
        Me.mnuFileNewItem.Text = "From File..."
        '
        'mnuFileNewFolder
        '
        Me.mnuFileNewFolder.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileNewFolder.Name = "mnuFileNewFolder"
        Me.mnuFileNewFolder.Text = "Folder"
        '
        'mnuFileEdit
        '
        Me.mnuFileEdit.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileEdit.Name = "mnuFileEdit"
        Me.mnuFileEdit.Text = "&Edit Item"
        '
        'mnuFileDelete
        '
        Me.mnuFileDelete.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFileDelete.Name = "mnuFileDelete"
        Me.mnuFileDelete.Text = "&Delete"
        '
        '_mnuFileItem_3
        '
        Me._mnuFileItem_3.Name = "_mnuFileItem_3"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Text = "&Open DBF..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.DoubleClickEnabled = True
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "&Close"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Settings..."
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print P&review"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Text = "&Print"
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me._mnuEditItem_3, Me.mnuEditFind})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Text = "&Copy"
        '
        '_mnuEditItem_3
        '
        Me._mnuEditItem_3.Name = "_mnuEditItem_3"
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEditFind.Text = "&Find..."
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewHideStatusBar, Me._mnuView_12, Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "Vie&w"
        '
        'mnuViewHideStatusBar
        '
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Text = "Hide Status Bar"
        '
        '_mnuView_12
        '
        Me._mnuView_12.Name = "_mnuView_12"
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsNewStore})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "T&ools"
        '
        'mnuToolsNewStore
        '
        Me.mnuToolsNewStore.Name = "mnuToolsNewStore"
        Me.mnuToolsNewStore.Text = "Reset To New Store"
        '
        'imlTreeView
        '
        Me.imlTreeView.ImageStream = CType(resources.GetObject("imlTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTreeView.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTreeView.Images.SetKeyName(0, "Storage.bmp")
        Me.imlTreeView.Images.SetKeyName(1, "Folder_Tree_Open.bmp")
        Me.imlTreeView.Images.SetKeyName(2, "Folder_Tree_Closed.bmp")
        Me.imlTreeView.Images.SetKeyName(3, "Folder_Empty.bmp")
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "Blank.png")
        '
        'LargeIcons
        '
        Me.LargeIcons.ImageStream = CType(resources.GetObject("LargeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LargeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.LargeIcons.Images.SetKeyName(0, "Blank_Large.png")
        '
        'CommonDialogSave
        '
        Me.CommonDialogSave.Filter = "ENF files (*.enf)|*.enf|All files (*.*)|*.*"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCountToolStripStatusLabel, Me.ToolStripStatusLabel3, Me.StorePathToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 408)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.ShowItemToolTips = True
        Me.StatusStrip.Size = New System.Drawing.Size(322, 22)
        Me.StatusStrip.TabIndex = 11
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'ItemCountToolStripStatusLabel
        '
        Me.ItemCountToolStripStatusLabel.Name = "ItemCountToolStripStatusLabel"
        Me.ItemCountToolStripStatusLabel.Size = New System.Drawing.Size(13, 17)
        Me.ItemCountToolStripStatusLabel.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoToolTip = True
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(110, 17)
        Me.ToolStripStatusLabel3.Text = "Path to store file;"
        '
        'StorePathToolStripStatusLabel
        '
        Me.StorePathToolStripStatusLabel.AutoToolTip = True
        Me.StorePathToolStripStatusLabel.Name = "StorePathToolStripStatusLabel"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Text = "&Search..."
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Text = "&Readme"
        Me.mnuHelpReadMe.Visible = False
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Text = "Tech &Support"
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Text = "DraviTo on the &Web"
        Me.mnuHelpMIROVAN.Visible = False
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Text = "&Machine Id" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.mnuHelpHardwareID.Visible = False
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Text = "Your License Info"
        Me.mnuHelpLicenseInfo.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Text = "&About ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.DeleteToolStripButton, Me.SaveToolStripButton, Me.OpenToolStripButton, Me.CopyToolStripButton, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ImportToolStripButton, Me.ExportToolStripButton, Me.FindToolStripSeparator, Me.OptionsToolStripButton, Me.ExitToolStripButton, Me.RefreshToolStripButton, Me.PropertiesToolStripButton, Me.ToolStripMenuItem1, Me.FindToolStripButton, Me.PropertiesToolStripSeparator, Me.SettingsToolStripSeparator, Me.ToolStripSeparator4, Me.MoveToolStripSeparator, Me.MoveToolStripButton, Me.ToolStripSeparator7})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(322, 27)
        Me.ToolStrip.TabIndex = 13
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Add
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "&New"
        '
        'EditToolStripButton
        '
        Me.EditToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Edit
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Text = "Edit"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Delete
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DoubleClickEnabled = True
        Me.CopyToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Copy
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy Item"
        Me.CopyToolStripButton.ToolTipText = "Copy Item"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ImportToolStripButton
        '
        Me.ImportToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.ImportToolStripButton.Name = "ImportToolStripButton"
        Me.ImportToolStripButton.Text = "Import"
        '
        'ExportToolStripButton
        '
        Me.ExportToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.ExportToolStripButton.Name = "ExportToolStripButton"
        Me.ExportToolStripButton.Text = "Export"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        '
        'OptionsToolStripButton
        '
        Me.OptionsToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.OptionsToolStripButton.Name = "OptionsToolStripButton"
        Me.OptionsToolStripButton.Text = "Options"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "E&xit"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Text = "Properties"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "New Item"
        Me.ToolStripMenuItem1.ToolTipText = "New Item"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find"
        Me.FindToolStripButton.ToolTipText = "Find In Store"
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        '
        'SettingsToolStripSeparator
        '
        Me.SettingsToolStripSeparator.Name = "SettingsToolStripSeparator"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'MoveToolStripSeparator
        '
        Me.MoveToolStripSeparator.Name = "MoveToolStripSeparator"
        '
        'MoveToolStripButton
        '
        Me.MoveToolStripButton.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.MoveToolStripButton.Name = "MoveToolStripButton"
        Me.MoveToolStripButton.Text = "Move"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'TreeContextMenu
        '
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreeNewContextMenuItem, Me.TreeEditContextMenuItem, Me.TreeDeleteContextMenuItem, Me.TreeContextMenuItem4, Me.TreeCopyToolStripMenuItem, Me.TreeMoveToolStripMenuItem, Me.TreeFindToolStripMenuItem, Me.PrintToolStripSeparator, Me.TreeExportContextMenuItem, Me.TreeImportContextMenuItem, Me.TreeRefreshContextMenuItem, Me.TreeContextMenuItem9, Me.TreePropertiesContextMenuItem, Me.TreeContextMenuItem11, Me.ListContextMenuItem12})
        Me.TreeContextMenu.Name = "TreeContextMenu"
        Me.TreeContextMenu.Size = New System.Drawing.Size(224, 248)
        '
        'TreeNewContextMenuItem
        '
        Me.TreeNewContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Add
        Me.TreeNewContextMenuItem.Name = "TreeNewContextMenuItem"
        Me.TreeNewContextMenuItem.Text = "&New Folder"
        '
        'TreeEditContextMenuItem
        '
        Me.TreeEditContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Edit
        Me.TreeEditContextMenuItem.Name = "TreeEditContextMenuItem"
        Me.TreeEditContextMenuItem.Text = "&Edit Folder"
        '
        'TreeDeleteContextMenuItem
        '
        Me.TreeDeleteContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Delete
        Me.TreeDeleteContextMenuItem.Name = "TreeDeleteContextMenuItem"
        Me.TreeDeleteContextMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.TreeDeleteContextMenuItem.Text = "&Delete Folder"
        '
        'TreeContextMenuItem4
        '
        Me.TreeContextMenuItem4.Name = "TreeContextMenuItem4"
        '
        'TreeCopyToolStripMenuItem
        '
        Me.TreeCopyToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Copy
        Me.TreeCopyToolStripMenuItem.Name = "TreeCopyToolStripMenuItem"
        Me.TreeCopyToolStripMenuItem.Text = "Copy Folder"
        '
        'TreeMoveToolStripMenuItem
        '
        Me.TreeMoveToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Move
        Me.TreeMoveToolStripMenuItem.Name = "TreeMoveToolStripMenuItem"
        Me.TreeMoveToolStripMenuItem.Text = "Move Folder"
        '
        'TreeFindToolStripMenuItem
        '
        Me.TreeFindToolStripMenuItem.Name = "TreeFindToolStripMenuItem"
        Me.TreeFindToolStripMenuItem.Text = "&Find In Folder"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        '
        'TreeExportContextMenuItem
        '
        Me.TreeExportContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.TreeExportContextMenuItem.Name = "TreeExportContextMenuItem"
        Me.TreeExportContextMenuItem.Text = "E&xport"
        '
        'TreeImportContextMenuItem
        '
        Me.TreeImportContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.TreeImportContextMenuItem.Name = "TreeImportContextMenuItem"
        Me.TreeImportContextMenuItem.Text = "Import"
        '
        'TreeRefreshContextMenuItem
        '
        Me.TreeRefreshContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Blank
        Me.TreeRefreshContextMenuItem.Name = "TreeRefreshContextMenuItem"
        Me.TreeRefreshContextMenuItem.Text = "Refresh Folders"
        '
        'TreeContextMenuItem9
        '
        Me.TreeContextMenuItem9.Name = "TreeContextMenuItem9"
        '
        'TreePropertiesContextMenuItem
        '
        Me.TreePropertiesContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Blank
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
        Me.ListContextMenuItem12.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'NewItemToolStripMenuItem
        '
        Me.NewItemToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Add
        Me.NewItemToolStripMenuItem.Name = "NewItemToolStripMenuItem"
        Me.NewItemToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewItemToolStripMenuItem.Text = "&New Item ..."
        '
        'NewFolderToolStripMenuItem
        '
        Me.NewFolderToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Custom_Blue
        Me.NewFolderToolStripMenuItem.Name = "NewFolderToolStripMenuItem"
        Me.NewFolderToolStripMenuItem.Text = "New Folder ..."
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        '
        'InvertSelectionToolStripMenuItem
        '
        Me.InvertSelectionToolStripMenuItem.Name = "InvertSelectionToolStripMenuItem"
        '
        'RefreshListContextMenuItem
        '
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'EditToolStripSeparator
        '
        Me.EditToolStripSeparator.Name = "EditToolStripSeparator"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        '
        'mnuEditInvertSelection
        '
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        '
        'FindListContextMenuItem
        '
        Me.FindListContextMenuItem.Name = "FindListContextMenuItem"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'mnuEditMove
        '
        Me.mnuEditMove.Name = "mnuEditMove"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        '
        'ImportToolStripSeparator
        '
        Me.ImportToolStripSeparator.Name = "ImportToolStripSeparator"
        '
        'StoreToolStripSeparator
        '
        Me.StoreToolStripSeparator.Name = "StoreToolStripSeparator"
        '
        'StoreOpionsToolStripMenuItem
        '
        Me.StoreOpionsToolStripMenuItem.Name = "StoreOpionsToolStripMenuItem"
        '
        'ItemPropertiesContextMenuItem
        '
        Me.ItemPropertiesContextMenuItem.Name = "ItemPropertiesContextMenuItem"
        '
        'FragmentSelectorToolStripMenuItem
        '
        Me.FragmentSelectorToolStripMenuItem.Name = "FragmentSelectorToolStripMenuItem"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'FragmentSelectorToolStripButton
        '
        Me.FragmentSelectorToolStripButton.Name = "FragmentSelectorToolStripButton"
        '
        'SelectorToolStripSeparator
        '
        Me.SelectorToolStripSeparator.Name = "SelectorToolStripSeparator"
        '
        'ReportFragmentLibraryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 430)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = Global.MIROVAN.My.Resources.Resources.Main_Window
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "ReportFragmentLibraryForm"
        Me.Text = "DesignerNET Report Fragment Libary (Beta)"
        Me.ListContextMenu.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TreeContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents trvFolders As TreeView
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mnuFile As ToolStripMenuItem
    Public WithEvents mnuFileNew As ToolStripMenuItem
    Public WithEvents mnuFileNewItem As ToolStripMenuItem
    Public WithEvents mnuFileNewFolder As ToolStripMenuItem
    Public WithEvents mnuFileEdit As ToolStripMenuItem
    Public WithEvents mnuFileDelete As ToolStripMenuItem
    Public WithEvents _mnuFileItem_3 As ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As ToolStripMenuItem
    Public WithEvents mnuFilePrint As ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As ToolStripSeparator
    Public WithEvents mnuFileExit As ToolStripMenuItem
    Public WithEvents mnuEdit As ToolStripMenuItem
    Public WithEvents mnuEditCopy As ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As ToolStripSeparator
    Public WithEvents mnuEditFind As ToolStripMenuItem
    Public WithEvents mnuViewMain As ToolStripMenuItem
    Public WithEvents mnuViewHideStatusBar As ToolStripMenuItem
    Public WithEvents _mnuView_12 As ToolStripSeparator
    Public WithEvents mnuViewRefresh As ToolStripMenuItem
    Public WithEvents mnuTools As ToolStripMenuItem
    Public WithEvents mnuToolsNewStore As ToolStripMenuItem
    Public WithEvents imlTreeView As ImageList
    Public WithEvents SmallIcons As ImageList
    Public WithEvents LargeIcons As ImageList
    Public WithEvents CommonDialogSave As SaveFileDialog
    Friend WithEvents StatusStrip As StatusStrip
    Friend WithEvents ItemCountToolStripStatusLabel As ToolStripStatusLabel
    Friend WithEvents StorePathToolStripStatusLabel As ToolStripStatusLabel
    Public WithEvents mnuHelp As ToolStripMenuItem
    Public WithEvents mnuHelpContents As ToolStripMenuItem
    Public WithEvents mnuHelpIndex As ToolStripMenuItem
    Public WithEvents mnuHelpSearch As ToolStripMenuItem
    Public WithEvents _mnuHelpItem_4 As ToolStripSeparator
    Public WithEvents mnuHelpReadMe As ToolStripMenuItem
    Public WithEvents mnuHelpTechSupport As ToolStripMenuItem
    Public WithEvents mnuHelpMIROVAN As ToolStripMenuItem
    Public WithEvents _mnuHelpItem_8 As ToolStripSeparator
    Public WithEvents mnuHelpHardwareID As ToolStripMenuItem
    Friend WithEvents mnuHelpLicenseInfo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Public WithEvents mnuHelpAbout As ToolStripMenuItem
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents NewToolStripButton As ToolStripButton
    Friend WithEvents EditToolStripButton As ToolStripButton
    Friend WithEvents PrintToolStripButton As ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As ToolStripButton
    Friend WithEvents FindToolStripSeparator As ToolStripSeparator
    Friend WithEvents TreeContextMenu As ContextMenuStrip
    Friend WithEvents TreeNewContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeEditContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeDeleteContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As ToolStripSeparator
    Friend WithEvents TreeContextMenuItem6 As ToolStripSeparator
    Friend WithEvents TreeRefreshContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As ToolStripSeparator
    Friend WithEvents TreePropertiesContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As ToolStripButton
    Friend WithEvents RefreshToolStripButton As ToolStripButton
    Friend WithEvents NewItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripButton As ToolStripMenuItem
    Friend WithEvents ListContextMenu As ContextMenuStrip
    Friend WithEvents SelectAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvertSelectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FindToolStripButton As ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As ToolStripMenuItem
    Friend WithEvents SettingsToolStripSeparator As ToolStripSeparator
    Friend WithEvents OptionsToolStripButton As ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents DeleteToolStripButton As ToolStripButton
    Friend WithEvents TitleBar As EnhControls.TitleBar
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ExportListContextMenuItem As ToolStripMenuItem
    Public WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents EditToolStripSeparator As ToolStripSeparator
    Friend WithEvents CopyToolStripButton As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents TreeCopyToolStripMenuItem As ToolStripMenuItem
    Public WithEvents ToolStripSeparator14 As ToolStripSeparator
    Public WithEvents mnuEditSelectAll As ToolStripMenuItem
    Friend WithEvents mnuEditInvertSelection As ToolStripMenuItem
    Friend WithEvents ExportToolStripButton As ToolStripButton
    Public WithEvents TreeFindToolStripMenuItem As ToolStripMenuItem
    Public WithEvents FindListContextMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents MoveToolStripButton As ToolStripButton
    Friend WithEvents MoveToolStripSeparator As ToolStripSeparator
    Public WithEvents mnuEditMove As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Public WithEvents mnuFileExport As ToolStripMenuItem
    Public WithEvents mnuFileImport As ToolStripMenuItem
    Friend WithEvents ImportToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents TreeExportContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeImportContextMenuItem As ToolStripMenuItem
    Friend WithEvents TreeMoveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintToolStripSeparator As ToolStripSeparator
    Public WithEvents ToolStripSeparator26 As ToolStripSeparator
    Public WithEvents mnuFileProperties As ToolStripMenuItem
    Friend WithEvents ImportToolStripSeparator As ToolStripSeparator
    Friend WithEvents lsvItems As EnhControls.EnhListView
    Friend WithEvents NewItemContextMenuItem As ToolStripMenuItem
    Friend WithEvents EditItemContextMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteItemContextMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents CopyItemContextMenuItem As ToolStripMenuItem
    Friend WithEvents StoreToolStripSeparator As ToolStripSeparator
    Public WithEvents ToolStripSeparator1 As ToolStripSeparator
    Public WithEvents mnuFileOpen As ToolStripMenuItem
    Friend WithEvents SaveToolStripButton As ToolStripButton
    Friend WithEvents OpenToolStripButton As ToolStripButton
    Friend WithEvents StoreOpionsToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuFileSave As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ItemPropertiesContextMenuItem As ToolStripMenuItem
    Friend WithEvents mnuFileClose As ToolStripMenuItem
    Public WithEvents FragmentSelectorToolStripMenuItem As ToolStripMenuItem
    Public WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents FragmentSelectorToolStripButton As ToolStripButton
    Friend WithEvents SelectorToolStripSeparator As ToolStripSeparator
    Public WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents MoveItemContextMenuItem As ToolStripMenuItem
End Class
End Namespace
