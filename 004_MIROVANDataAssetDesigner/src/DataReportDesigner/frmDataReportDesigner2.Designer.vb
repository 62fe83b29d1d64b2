Imports MIROVAN.DataAssetDesigner
Namespace Global.DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataReportDesigner2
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataReportDesigner2))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.FileMenuSend = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSendEmail = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuViewItemRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.EditSelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialogPrint = New System.Windows.Forms.PrintDialog
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuHelpItem_4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpReadMe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpTechSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpMIROVAN = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuHelpItem_8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpHardwareID = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpLicenseInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusLabelCharCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.BuildContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListContextMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ListContextMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me._imgList = New System.Windows.Forms.ImageList(Me.components)
        Me._mnuTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._mnuHideThisTable = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuShowAllTables = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuRelatedTables = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.BuildContextMenu3 = New System.Windows.Forms.ToolStripSeparator
        Me.TreeMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TreeMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ListContextMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BuildStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.LoadSchemaToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.TreeMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._btnProperties = New System.Windows.Forms.ToolStripButton
        Me.BuildToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me._treeTables = New System.Windows.Forms.TreeView
        Me.tabSchema = New System.Windows.Forms.TabControl
        Me._tabShowWhat_TabPage0 = New System.Windows.Forms.TabPage
        Me.XmlSchema = New ICSharpCode.XmlEditor.XmlEditorControl
        Me.fraDatabase = New System.Windows.Forms.GroupBox
        Me.txtXSDPathName = New System.Windows.Forms.TextBox
        Me.lblXSD = New System.Windows.Forms.Label
        Me.btnCloseSchema = New System.Windows.Forms.Button
        Me.btnLoadSchema = New System.Windows.Forms.Button
        Me.btnConnection = New System.Windows.Forms.Button
        Me.txtConnectionString = New System.Windows.Forms.TextBox
        Me.lblConnection = New System.Windows.Forms.Label
        Me.ToolStrip.SuspendLayout()
        Me.BuildContextMenu.SuspendLayout()
        Me._mnuTree.SuspendLayout()
        Me.TreeContextMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabSchema.SuspendLayout()
        Me._tabShowWhat_TabPage0.SuspendLayout()
        Me.fraDatabase.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 718)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(744, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'MenuStrip
        '
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(744, 24)
        Me.MenuStrip.TabIndex = 3
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "&File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 6)
        '
        'FileMenuSend
        '
        Me.FileMenuSend.Name = "FileMenuSend"
        Me.FileMenuSend.Size = New System.Drawing.Size(32, 19)
        '
        'FileMenuSendEmail
        '
        Me.FileMenuSendEmail.Name = "FileMenuSendEmail"
        Me.FileMenuSendEmail.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'EditMenu
        '
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(37, 20)
        Me.EditMenu.Text = "&Edit"
        '
        'ViewMenu
        '
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(41, 20)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 6)
        '
        'MenuViewItemRefresh
        '
        Me.MenuViewItemRefresh.Name = "MenuViewItemRefresh"
        Me.MenuViewItemRefresh.Size = New System.Drawing.Size(32, 19)
        Me.MenuViewItemRefresh.Text = "&Refresh"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearToolStripButton, Me.ToolStripSeparator12, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.ToolStripSeparator2, Me.RefreshToolStripButton, Me.ToolStripSeparator13, Me.ExitToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(744, 25)
        Me.ToolStrip.TabIndex = 13
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.newIcon
        Me.ClearToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClearToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ClearToolStripButton.Text = "New File"
        Me.ClearToolStripButton.ToolTipText = "New File"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 6)
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.saveIcon
        Me.SaveToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        Me.SaveToolStripButton.ToolTipText = "Save File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 6)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.ToolTipText = "Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 6)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Image = CType(resources.GetObject("RefreshToolStripButton.Image"), System.Drawing.Image)
        Me.RefreshToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RefreshToolStripButton.Text = "Refresh"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 6)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.AutoToolTip = False
        Me.ExitToolStripButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExitToolStripButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ExitToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditSelectAllMenuItem
        '
        Me.EditSelectAllMenuItem.Name = "EditSelectAllMenuItem"
        Me.EditSelectAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.EditSelectAllMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(32, 19)
        '
        'CommonDialogPrint
        '
        Me.CommonDialogPrint.UseEXDialog = True
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(32, 19)
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        Me._mnuHelpItem_4.Size = New System.Drawing.Size(6, 6)
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Size = New System.Drawing.Size(32, 19)
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        Me._mnuHelpItem_8.Size = New System.Drawing.Size(6, 6)
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Size = New System.Drawing.Size(32, 19)
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(32, 19)
        '
        'StatusLabelCharCount
        '
        Me.StatusLabelCharCount.Name = "StatusLabelCharCount"
        Me.StatusLabelCharCount.Size = New System.Drawing.Size(0, 17)
        '
        'BuildContextMenu
        '
        Me.BuildContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.TreeContextMenuItem4, Me.ToolStripMenuItem5, Me.ListContextMenuItem5, Me.TreeContextMenuItem6, Me.ListContextMenuItem8, Me.TreeContextMenuItem9, Me.ListContextMenuItem12})
        Me.BuildContextMenu.Name = "TableContextMenu"
        Me.BuildContextMenu.Size = New System.Drawing.Size(153, 148)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem4.Text = "Preview"
        '
        'TreeContextMenuItem4
        '
        Me.TreeContextMenuItem4.Name = "TreeContextMenuItem4"
        Me.TreeContextMenuItem4.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "Manage"
        '
        'ListContextMenuItem5
        '
        Me.ListContextMenuItem5.Name = "ListContextMenuItem5"
        Me.ListContextMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ListContextMenuItem5.Text = "Remove"
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        Me.TreeContextMenuItem6.Size = New System.Drawing.Size(149, 6)
        '
        'ListContextMenuItem8
        '
        Me.ListContextMenuItem8.Name = "ListContextMenuItem8"
        Me.ListContextMenuItem8.Size = New System.Drawing.Size(152, 22)
        Me.ListContextMenuItem8.Text = "Apply Schema"
        '
        'TreeContextMenuItem9
        '
        Me.TreeContextMenuItem9.Name = "TreeContextMenuItem9"
        Me.TreeContextMenuItem9.Size = New System.Drawing.Size(149, 6)
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Size = New System.Drawing.Size(152, 22)
        Me.ListContextMenuItem12.Text = "Properties..."
        '
        '_imgList
        '
        Me._imgList.ImageStream = CType(resources.GetObject("_imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me._imgList.TransparentColor = System.Drawing.Color.Transparent
        Me._imgList.Images.SetKeyName(0, "")
        Me._imgList.Images.SetKeyName(1, "")
        Me._imgList.Images.SetKeyName(2, "")
        '
        '_mnuTree
        '
        Me._mnuTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuHideThisTable, Me._mnuShowAllTables, Me.ToolStripSeparator3, Me._mnuRelatedTables})
        Me._mnuTree.Name = "_mnuTree"
        Me._mnuTree.Size = New System.Drawing.Size(102, 76)
        '
        '_mnuHideThisTable
        '
        Me._mnuHideThisTable.Name = "_mnuHideThisTable"
        Me._mnuHideThisTable.Size = New System.Drawing.Size(101, 22)
        Me._mnuHideThisTable.Text = "Remove"
        '
        '_mnuShowAllTables
        '
        Me._mnuShowAllTables.Name = "_mnuShowAllTables"
        Me._mnuShowAllTables.Size = New System.Drawing.Size(101, 22)
        Me._mnuShowAllTables.Text = "Build"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(98, 6)
        '
        '_mnuRelatedTables
        '
        Me._mnuRelatedTables.Name = "_mnuRelatedTables"
        Me._mnuRelatedTables.Size = New System.Drawing.Size(101, 22)
        Me._mnuRelatedTables.Text = "Properties..."
        '
        'TreeContextMenu
        '
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreeMenuItem3, Me.TreeMenuItem4, Me.BuildContextMenu3, Me.TreeMenuItem5, Me.ToolStripSeparator6, Me.TreeMenuItem6, Me.ToolStripSeparator7, Me.ListContextMenuItem10, Me.TreeContextMenuItem11, Me.ToolStripMenuItem6, Me.LoadToolStripMenuItem, Me.ConnectStripMenuItem, Me.ToolStripSeparator4, Me.BuildStripMenuItem})
        Me.TreeContextMenu.Name = "DataSourceContextMenu"
        Me.TreeContextMenu.Size = New System.Drawing.Size(154, 258)
        '
        'TreeMenuItem3
        '
        Me.TreeMenuItem3.Name = "TreeMenuItem3"
        Me.TreeMenuItem3.Size = New System.Drawing.Size(153, 22)
        Me.TreeMenuItem3.Text = "Insert Field"
        '
        'TreeMenuItem4
        '
        Me.TreeMenuItem4.Name = "TreeMenuItem4"
        Me.TreeMenuItem4.Size = New System.Drawing.Size(153, 22)
        Me.TreeMenuItem4.Text = "Preview..."
        '
        'BuildContextMenu3
        '
        Me.BuildContextMenu3.Name = "BuildContextMenu3"
        Me.BuildContextMenu3.Size = New System.Drawing.Size(150, 6)
        '
        'TreeMenuItem5
        '
        Me.TreeMenuItem5.Name = "TreeMenuItem5"
        Me.TreeMenuItem5.Size = New System.Drawing.Size(153, 22)
        Me.TreeMenuItem5.Text = "Edit"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(150, 6)
        '
        'TreeMenuItem6
        '
        Me.TreeMenuItem6.Name = "TreeMenuItem6"
        Me.TreeMenuItem6.Size = New System.Drawing.Size(153, 22)
        Me.TreeMenuItem6.Text = "Cut"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(150, 6)
        '
        'ListContextMenuItem10
        '
        Me.ListContextMenuItem10.Name = "ListContextMenuItem10"
        Me.ListContextMenuItem10.Size = New System.Drawing.Size(153, 22)
        Me.ListContextMenuItem10.Text = "Remove"
        '
        'TreeContextMenuItem11
        '
        Me.TreeContextMenuItem11.Name = "TreeContextMenuItem11"
        Me.TreeContextMenuItem11.Size = New System.Drawing.Size(150, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem6.Text = "Properties"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LoadToolStripMenuItem.Text = "Load Schema..."
        '
        'ConnectStripMenuItem
        '
        Me.ConnectStripMenuItem.Name = "ConnectStripMenuItem"
        Me.ConnectStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ConnectStripMenuItem.Text = "Connect..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(150, 6)
        '
        'BuildStripMenuItem
        '
        Me.BuildStripMenuItem.Name = "BuildStripMenuItem"
        Me.BuildStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.BuildStripMenuItem.Text = "Build..."
        '
        'ConnectToolStripButton1
        '
        Me.ConnectToolStripButton1.Image = CType(resources.GetObject("ConnectToolStripButton1.Image"), System.Drawing.Image)
        Me.ConnectToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ConnectToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConnectToolStripButton1.Name = "ConnectToolStripButton1"
        Me.ConnectToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ConnectToolStripButton1.Text = "Connect"
        '
        'LoadSchemaToolStripButton1
        '
        Me.LoadSchemaToolStripButton1.Image = CType(resources.GetObject("LoadSchemaToolStripButton1.Image"), System.Drawing.Image)
        Me.LoadSchemaToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LoadSchemaToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LoadSchemaToolStripButton1.Name = "LoadSchemaToolStripButton1"
        Me.LoadSchemaToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.LoadSchemaToolStripButton1.Text = "Load Schema"
        '
        'TreeMenuItem1
        '
        Me.TreeMenuItem1.Name = "TreeMenuItem1"
        Me.TreeMenuItem1.Size = New System.Drawing.Size(32, 19)
        '
        'TreeMenuItem2
        '
        Me.TreeMenuItem2.Name = "TreeMenuItem2"
        Me.TreeMenuItem2.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "P&rint Preview"
        '
        'OpenXSDToolStripMenuItem
        '
        Me.OpenXSDToolStripMenuItem.Name = "OpenXSDToolStripMenuItem"
        Me.OpenXSDToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 6)
        '
        'CloseXSDToolStripMenuItem
        '
        Me.CloseXSDToolStripMenuItem.Name = "CloseXSDToolStripMenuItem"
        Me.CloseXSDToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'SaveXSDToolStripMenuItem
        '
        Me.SaveXSDToolStripMenuItem.Name = "SaveXSDToolStripMenuItem"
        Me.SaveXSDToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        '_btnProperties
        '
        Me._btnProperties.Name = "_btnProperties"
        Me._btnProperties.Size = New System.Drawing.Size(23, 22)
        Me._btnProperties.Text = "Properties"
        '
        'BuildToolStripButton
        '
        Me.BuildToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.writeIcon
        Me.BuildToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuildToolStripButton.Name = "BuildToolStripButton"
        Me.BuildToolStripButton.Size = New System.Drawing.Size(46, 22)
        Me.BuildToolStripButton.Text = "Build"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.fraDatabase)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(744, 669)
        Me.Panel1.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 98)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me._treeTables)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabSchema)
        Me.SplitContainer1.Size = New System.Drawing.Size(734, 566)
        Me.SplitContainer1.SplitterDistance = 244
        Me.SplitContainer1.TabIndex = 12
        '
        '_treeTables
        '
        Me._treeTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me._treeTables.Location = New System.Drawing.Point(0, 0)
        Me._treeTables.Name = "_treeTables"
        Me._treeTables.Size = New System.Drawing.Size(244, 566)
        Me._treeTables.TabIndex = 8
        '
        'tabSchema
        '
        Me.tabSchema.Controls.Add(Me._tabShowWhat_TabPage0)
        Me.tabSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSchema.Location = New System.Drawing.Point(0, 0)
        Me.tabSchema.Name = "tabSchema"
        Me.tabSchema.SelectedIndex = 0
        Me.tabSchema.Size = New System.Drawing.Size(486, 566)
        Me.tabSchema.TabIndex = 7
        '
        '_tabShowWhat_TabPage0
        '
        Me._tabShowWhat_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._tabShowWhat_TabPage0.Controls.Add(Me.XmlSchema)
        Me._tabShowWhat_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me._tabShowWhat_TabPage0.Name = "_tabShowWhat_TabPage0"
        Me._tabShowWhat_TabPage0.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me._tabShowWhat_TabPage0.Size = New System.Drawing.Size(478, 538)
        Me._tabShowWhat_TabPage0.TabIndex = 0
        Me._tabShowWhat_TabPage0.Text = "Schema"
        '
        'XmlSchema
        '
        Me.XmlSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlSchema.Location = New System.Drawing.Point(5, 5)
        Me.XmlSchema.Name = "XmlSchema"
        Me.XmlSchema.Size = New System.Drawing.Size(468, 528)
        Me.XmlSchema.TabIndex = 0
        '
        'fraDatabase
        '
        Me.fraDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.fraDatabase.Controls.Add(Me.txtXSDPathName)
        Me.fraDatabase.Controls.Add(Me.lblXSD)
        Me.fraDatabase.Controls.Add(Me.btnCloseSchema)
        Me.fraDatabase.Controls.Add(Me.btnLoadSchema)
        Me.fraDatabase.Controls.Add(Me.btnConnection)
        Me.fraDatabase.Controls.Add(Me.txtConnectionString)
        Me.fraDatabase.Controls.Add(Me.lblConnection)
        Me.fraDatabase.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraDatabase.Location = New System.Drawing.Point(5, 5)
        Me.fraDatabase.Name = "fraDatabase"
        Me.fraDatabase.Padding = New System.Windows.Forms.Padding(5)
        Me.fraDatabase.Size = New System.Drawing.Size(734, 93)
        Me.fraDatabase.TabIndex = 0
        Me.fraDatabase.TabStop = False
        '
        'txtXSDPathName
        '
        Me.txtXSDPathName.Location = New System.Drawing.Point(93, 52)
        Me.txtXSDPathName.Name = "txtXSDPathName"
        Me.txtXSDPathName.Size = New System.Drawing.Size(373, 22)
        Me.txtXSDPathName.TabIndex = 4
        '
        'lblXSD
        '
        Me.lblXSD.BackColor = System.Drawing.SystemColors.Control
        Me.lblXSD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXSD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXSD.Location = New System.Drawing.Point(12, 54)
        Me.lblXSD.Name = "lblXSD"
        Me.lblXSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXSD.Size = New System.Drawing.Size(88, 22)
        Me.lblXSD.TabIndex = 3
        Me.lblXSD.Text = "Schema File:"
        '
        'btnCloseSchema
        '
        Me.btnCloseSchema.BackColor = System.Drawing.SystemColors.Control
        Me.btnCloseSchema.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCloseSchema.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCloseSchema.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCloseSchema.Location = New System.Drawing.Point(557, 48)
        Me.btnCloseSchema.Name = "btnCloseSchema"
        Me.btnCloseSchema.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCloseSchema.Size = New System.Drawing.Size(82, 27)
        Me.btnCloseSchema.TabIndex = 11
        Me.btnCloseSchema.Text = "Close"
        Me.btnCloseSchema.UseVisualStyleBackColor = False
        '
        'btnLoadSchema
        '
        Me.btnLoadSchema.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadSchema.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLoadSchema.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLoadSchema.Location = New System.Drawing.Point(473, 48)
        Me.btnLoadSchema.Name = "btnLoadSchema"
        Me.btnLoadSchema.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLoadSchema.Size = New System.Drawing.Size(80, 27)
        Me.btnLoadSchema.TabIndex = 2
        Me.btnLoadSchema.Text = "Load..."
        Me.btnLoadSchema.UseVisualStyleBackColor = False
        '
        'btnConnection
        '
        Me.btnConnection.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnConnection.Location = New System.Drawing.Point(473, 14)
        Me.btnConnection.Name = "btnConnection"
        Me.btnConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnConnection.Size = New System.Drawing.Size(169, 27)
        Me.btnConnection.TabIndex = 1
        Me.btnConnection.Text = "Connect..."
        Me.btnConnection.UseVisualStyleBackColor = False
        '
        'txtConnectionString
        '
        Me.txtConnectionString.Location = New System.Drawing.Point(93, 15)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Size = New System.Drawing.Size(374, 22)
        Me.txtConnectionString.TabIndex = 0
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.SystemColors.Control
        Me.lblConnection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConnection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnection.Location = New System.Drawing.Point(6, 16)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConnection.Size = New System.Drawing.Size(81, 17)
        Me.lblConnection.TabIndex = 10
        Me.lblConnection.Text = "Connection:"
        '
        'frmDataReportDesigner2
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(744, 740)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmDataReportDesigner2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Report Designer"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.BuildContextMenu.ResumeLayout(False)
        Me._mnuTree.ResumeLayout(False)
        Me.TreeContextMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabSchema.ResumeLayout(False)
        Me._tabShowWhat_TabPage0.ResumeLayout(False)
        Me.fraDatabase.ResumeLayout(False)
        Me.fraDatabase.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSendEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuViewItemRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditSelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents CommonDialogPrint As System.Windows.Forms.PrintDialog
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
    Friend WithEvents StatusLabelCharCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BuildContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _imgList As System.Windows.Forms.ImageList
    Private WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
    Private WithEvents _mnuHideThisTable As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _mnuShowAllTables As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents _mnuRelatedTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenu As ContextMenuStrip
    Friend WithEvents TreeMenuItem3 As ToolStripMenuItem
    Friend WithEvents TreeMenuItem4 As ToolStripMenuItem
    Friend WithEvents BuildContextMenu3 As ToolStripSeparator
    Friend WithEvents TreeMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents TreeMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ListContextMenuItem10 As ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConnectStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents BuildStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConnectToolStripButton1 As ToolStripButton
    Friend WithEvents LoadSchemaToolStripButton1 As ToolStripButton
    Friend WithEvents TreeMenuItem1 As ToolStripMenuItem
    Friend WithEvents TreeMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Public WithEvents PrintPreviewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripButton As ToolStripButton
    Friend WithEvents OpenXSDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents CloseXSDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveXSDToolStripMenuItem As ToolStripMenuItem
    Private WithEvents _btnProperties As ToolStripButton
    Friend WithEvents BuildToolStripButton As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Private WithEvents _treeTables As TreeView
    Public WithEvents tabSchema As TabControl
    Public WithEvents _tabShowWhat_TabPage0 As TabPage
    Public WithEvents XmlSchema As ICSharpCode.XmlEditor.XmlEditorControl
    Public WithEvents fraDatabase As GroupBox
    Friend WithEvents txtXSDPathName As TextBox
    Public WithEvents lblXSD As Label
    Friend WithEvents btnCloseSchema As Button
    Friend WithEvents btnLoadSchema As Button
    Public WithEvents btnConnection As Button
    Public WithEvents txtConnectionString As TextBox
    Public WithEvents lblConnection As Label
End Class
End Namespace
