<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchDataQueries
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchDataQueries))
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.MonthView1 = New System.Windows.Forms.MonthCalendar()
        Me.btnDate = New System.Windows.Forms.Button()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.cmdNewSearch = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSearchName = New System.Windows.Forms.Label()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemsToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSend = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSendItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ListNewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListEditContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListCopyContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListExportContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListRefreshContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListPropertiesContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListExportCSVContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListExportXMLContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtExecutedBy = New System.Windows.Forms.TextBox()
        Me.lblExecutedBy = New System.Windows.Forms.Label()
        Me.optSearchOr = New System.Windows.Forms.RadioButton()
        Me.optSearchAnd = New System.Windows.Forms.RadioButton()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListFindContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.fraSearch.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSearch
        '
        Me.fraSearch.BackColor = System.Drawing.Color.Transparent
        Me.fraSearch.Controls.Add(Me.btnDate)
        Me.fraSearch.Controls.Add(Me.txtDate)
        Me.fraSearch.Controls.Add(Me.cmdNewSearch)
        Me.fraSearch.Controls.Add(Me.cmdSearch)
        Me.fraSearch.Controls.Add(Me.txtReference)
        Me.fraSearch.Controls.Add(Me.txtName)
        Me.fraSearch.Controls.Add(Me.lblDate)
        Me.fraSearch.Controls.Add(Me.Label1)
        Me.fraSearch.Controls.Add(Me.lblSearchName)
        Me.fraSearch.Controls.Add(Me.lblExecutedBy)
        Me.fraSearch.Controls.Add(Me.txtExecutedBy)
        Me.fraSearch.Controls.Add(Me.optSearchAnd)
        Me.fraSearch.Controls.Add(Me.optSearchOr)
        Me.fraSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Size = New System.Drawing.Size(992, 56)
        Me.fraSearch.TabIndex = 20
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "Search"
        '
        'MonthView1
        '
        Me.MonthView1.Location = New System.Drawing.Point(48, 105)
        Me.MonthView1.MaxSelectionCount = 1
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.TabIndex = 12
        Me.MonthView1.Visible = False
        '
        'btnDate
        '
        Me.btnDate.Image = Global.MIROVAN.IndigoDQM.My.Resources.ChooseDates
        Me.btnDate.Location = New System.Drawing.Point(150, 18)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(24, 24)
        Me.btnDate.TabIndex = 5
        Me.btnDate.UseVisualStyleBackColor = True
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(48, 20)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDate.TabIndex = 4
        '
        'cmdNewSearch
        '
        Me.cmdNewSearch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdNewSearch.Image = Global.MIROVAN.IndigoDQM.My.Resources.NewSearch
        Me.cmdNewSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNewSearch.Location = New System.Drawing.Point(640, 16)
        Me.cmdNewSearch.Name = "cmdNewSearch"
        Me.cmdNewSearch.Size = New System.Drawing.Size(100, 28)
        Me.cmdNewSearch.Text = "New Search"
        Me.cmdNewSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNewSearch.TabIndex = 1
        Me.cmdNewSearch.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdSearch.Image = Global.MIROVAN.IndigoDQM.My.Resources.DoSearch
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.Location = New System.Drawing.Point(544, 16)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(88, 28)
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(24, 16)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(24, 20)
        Me.txtReference.TabIndex = 0
        Me.txtReference.Text = "1"
        Me.txtReference.Visible = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(88, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(24, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Visible = False
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(8, 23)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 11
        Me.lblDate.Text = "Date:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(80, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 8)
        Me.Label1.TabIndex = 9
        Me.Label1.Visible = False
        '
        'lblSearchName
        '
        Me.lblSearchName.Location = New System.Drawing.Point(8, 24)
        Me.lblSearchName.Name = "lblSearchName"
        Me.lblSearchName.Size = New System.Drawing.Size(16, 16)
        Me.lblSearchName.TabIndex = 8
        Me.lblSearchName.Visible = False
        '
        'lsvItems
        '
        Me.lsvItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.GridLines = True
        Me.lsvItems.LargeImageList = Me.SmallIcons
        Me.lsvItems.Location = New System.Drawing.Point(0, 49)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.ShowItemToolTips = True
        Me.lsvItems.Size = New System.Drawing.Size(992, 620)
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.TabIndex = 17
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        Me.lsvItems.View = System.Windows.Forms.View.Details
        Me.lsvItems.ListView.Columns.Add("Data Query", 400)
        AddHandler Me.lsvItems.ListView.AfterLabelEdit, AddressOf Me.lsvItems_AfterLabelEdit
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripStatusLabel, Me.ProgressBar1, Me.StoreNameToolStripStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.StatusBarStrip.Location = New System.Drawing.Point(0, 669)
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.ShowItemToolTips = True
        Me.StatusBarStrip.Size = New System.Drawing.Size(992, 20)
        Me.StatusBarStrip.TabIndex = 18
        Me.StatusBarStrip.Text = "StatusBar1"
        '
        'ItemsToolStripStatusLabel
        '
        Me.ItemsToolStripStatusLabel.AutoToolTip = True
        Me.ItemsToolStripStatusLabel.Name = "ItemsToolStripStatusLabel"
        Me.ItemsToolStripStatusLabel.Size = New System.Drawing.Size(118, 15)
        Me.ItemsToolStripStatusLabel.Text = "0 Items"
        Me.ItemsToolStripStatusLabel.ToolTipText = "Status Text"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 14)
        Me.ProgressBar1.ToolTipText = "Progress Bar"
        Me.ProgressBar1.Visible = False
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "Functions.ico")
        Me.SmallIcons.Images.SetKeyName(1, "Logos.ico")
        Me.SmallIcons.Images.SetKeyName(2, "NewDocument.ico")
        Me.SmallIcons.Images.SetKeyName(3, "Window.ico")
        Me.SmallIcons.Images.SetKeyName(4, "Information.ico")
        Me.SmallIcons.Images.SetKeyName(5, "NewReport.ico")
        Me.SmallIcons.Images.SetKeyName(6, "Key.ico")
        Me.SmallIcons.Images.SetKeyName(7, "Property.ico")
        Me.SmallIcons.Images.SetKeyName(8, "Background.ico")
        Me.SmallIcons.Images.SetKeyName(9, "Export.ico")
        Me.SmallIcons.Images.SetKeyName(10, "Connector.bmp")
        Me.SmallIcons.Images.SetKeyName(11, "Node.bmp")
        Me.SmallIcons.Images.SetKeyName(12, "Schema.bmp")
        Me.SmallIcons.Images.SetKeyName(13, "Table.bmp")
        Me.SmallIcons.Images.SetKeyName(14, "Column.bmp")
        Me.SmallIcons.Images.SetKeyName(15, "Security.bmp")
        Me.SmallIcons.Images.SetKeyName(16, "Group.bmp")
        Me.SmallIcons.Images.SetKeyName(17, "User.bmp")
        Me.SmallIcons.Images.SetKeyName(18, "Role.bmp")
        Me.SmallIcons.Images.SetKeyName(19, "View.bmp")
        Me.SmallIcons.Images.SetKeyName(20, "Index.bmp")
        Me.SmallIcons.Images.SetKeyName(21, "Constraint.bmp")
        Me.SmallIcons.Images.SetKeyName(22, "Function.bmp")
        Me.SmallIcons.Images.SetKeyName(23, "StoredProcedure.bmp")
        Me.SmallIcons.Images.SetKeyName(24, "Trigger.bmp")
        Me.SmallIcons.Images.SetKeyName(25, "Keyword.bmp")
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(992, 24)
        Me.MainMenu1.TabIndex = 15
        Me.MainMenu1.Text = "MainMenu1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileEdit, Me.mnuFileDelete, Me._mnuFileItem_3, Me.mnuFileExport, Me._mnuFileItem_9, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.mnuFilePageSetup, Me._mnuFileItem_13, Me.mnuFileSend, Me._mnuFileItem_15, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileEdit
        '
        Me.mnuFileEdit.Enabled = False
        Me.mnuFileEdit.Name = "mnuFileEdit"
        Me.mnuFileEdit.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileEdit.Text = "&Edit"
        '
        'mnuFileDelete
        '
        Me.mnuFileDelete.Enabled = False
        Me.mnuFileDelete.Name = "mnuFileDelete"
        Me.mnuFileDelete.ShortcutKeyDisplayString = "Del"
        Me.mnuFileDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuFileDelete.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileDelete.Text = "&Delete..."
        '
        '_mnuFileItem_3
        '
        Me._mnuFileItem_3.Name = "_mnuFileItem_3"
        Me._mnuFileItem_3.Size = New System.Drawing.Size(212, 6)
        '
        'mnuFileExport
        '
        Me.mnuFileExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExportCSV, Me.mnuFileExportXML})
        Me.mnuFileExport.Name = "mnuFileExport"
        Me.mnuFileExport.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileExport.Text = "&Export"
        '
        'mnuFileExportCSV
        '
        Me.mnuFileExportCSV.Name = "mnuFileExportCSV"
        Me.mnuFileExportCSV.Size = New System.Drawing.Size(160, 22)
        Me.mnuFileExportCSV.Text = "&CSV/Excel File..."
        '
        'mnuFileExportXML
        '
        Me.mnuFileExportXML.Name = "mnuFileExportXML"
        Me.mnuFileExportXML.Size = New System.Drawing.Size(160, 22)
        Me.mnuFileExportXML.Text = "&XML File..."
        '
        '_mnuFileItem_9
        '
        Me._mnuFileItem_9.Name = "_mnuFileItem_9"
        Me._mnuFileItem_9.Size = New System.Drawing.Size(212, 6)
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Enabled = False
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(215, 22)
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Enabled = False
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(215, 22)
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Enabled = False
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(215, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        Me._mnuFileItem_13.Size = New System.Drawing.Size(212, 6)
        '
        'mnuFileSend
        '
        Me.mnuFileSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuSendItem_0})
        Me.mnuFileSend.Enabled = False
        Me.mnuFileSend.Name = "mnuFileSend"
        Me.mnuFileSend.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileSend.Text = "&Send"
        '
        '_mnuSendItem_0
        '
        Me._mnuSendItem_0.Enabled = False
        Me._mnuSendItem_0.Name = "_mnuSendItem_0"
        Me._mnuSendItem_0.Size = New System.Drawing.Size(140, 22)
        Me._mnuSendItem_0.Text = "&Mail Recipient"
        '
        '_mnuFileItem_15
        '
        Me._mnuFileItem_15.Name = "_mnuFileItem_15"
        Me._mnuFileItem_15.Size = New System.Drawing.Size(212, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(215, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me.mnuEditInvertSelection, Me.ToolStripSeparator5, Me.mnuEditFind, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.CopyToolStripButton, Me.CopyToolStripSeparator})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(224, 22)
        Me.mnuEditCopy.Text = "&Copy"
        '
        '_mnuEditItem_3
        '
        Me._mnuEditItem_3.Name = "_mnuEditItem_3"
        Me._mnuEditItem_3.Size = New System.Drawing.Size(221, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(224, 22)
        Me.mnuEditSelectAll.Text = "Select &All"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuView_1, Me._mnuView_12, Me._mnuView_15})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Size = New System.Drawing.Size(44, 20)
        Me.mnuViewMain.Text = "&View"
        '
        '_mnuView_1
        '
        Me._mnuView_1.Name = "_mnuView_1"
        Me._mnuView_1.Size = New System.Drawing.Size(152, 22)
        Me._mnuView_1.Text = "&Toolbar"
        '
        '_mnuView_12
        '
        Me._mnuView_12.Name = "_mnuView_12"
        Me._mnuView_12.Size = New System.Drawing.Size(149, 6)
        '
        '_mnuView_15
        '
        Me._mnuView_15.Name = "_mnuView_15"
        Me._mnuView_15.Size = New System.Drawing.Size(152, 22)
        Me._mnuView_15.Text = "Status &Bar"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.ShortcutKeyDisplayString = "F1"
        Me.mnuHelpContents.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpContents.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpContents.Text = "&Contents..."
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpIndex.Text = "In&dex..."
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpSearch.Text = "&Search..."
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        Me._mnuHelpItem_4.Size = New System.Drawing.Size(205, 6)
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpReadMe.Text = "&Read Me Guide..."
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpTechSupport.Text = "&Technical Support..."
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpMIROVAN.Text = "&Web Site..."
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        Me._mnuHelpItem_8.Size = New System.Drawing.Size(205, 6)
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpHardwareID.Text = "&Request Registration Code..."
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpLicenseInfo.Text = "&License Info..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(205, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(208, 22)
        Me.mnuHelpAbout.Text = "&About MakeDoc..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.DeleteToolStripButton, Me.PropertiesToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.RefreshToolStripButton, Me.EditToolStripSeparator, Me.ExitToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(992, 25)
        Me.ToolStrip.TabIndex = 16
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Tag = "New Document"
        Me.NewToolStripButton.Text = "&New"
        Me.NewToolStripButton.ToolTipText = "New Document"
        '
        'EditToolStripButton
        '
        Me.EditToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripButton.Enabled = False
        Me.EditToolStripButton.Image = CType(resources.GetObject("EditToolStripButton.Image"), System.Drawing.Image)
        Me.EditToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EditToolStripButton.Tag = "Open Existing Document"
        Me.EditToolStripButton.Text = "Edit"
        Me.EditToolStripButton.ToolTipText = "Open Existing Document"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteToolStripButton.Enabled = False
        Me.DeleteToolStripButton.Image = CType(resources.GetObject("DeleteToolStripButton.Image"), System.Drawing.Image)
        Me.DeleteToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DeleteToolStripButton.Tag = "Delete Existing Document"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.ToolTipText = "Delete Selected Item(s)"
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        Me.PropertiesToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintToolStripButton.Enabled = False
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Tag = "Print Current Document"
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.ToolTipText = "Print Current Document"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Enabled = False
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Tag = "Print Preview Document"
        Me.PrintPreviewToolStripButton.Text = "Print Pre&view"
        Me.PrintPreviewToolStripButton.ToolTipText = "Print Preview Current Document"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Image = CType(resources.GetObject("RefreshToolStripButton.Image"), System.Drawing.Image)
        Me.RefreshToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RefreshToolStripButton.Tag = "Refresh Existing List"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.ToolTipText = "Refresh Visible List"
        '
        'EditToolStripSeparator
        '
        Me.EditToolStripSeparator.Name = "EditToolStripSeparator"
        Me.EditToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ExitToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Tag = "Close Form"
        Me.ExitToolStripButton.Text = "E&xit"
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListNewContextMenuItem, Me.ListEditContextMenuItem, Me.ListDeleteContextMenuItem, Me.TreeContextMenuItem4, Me.ListCopyContextMenuItem, Me.TreeContextMenuItem6, Me.ListExportContextMenuItem, Me.ListRefreshContextMenuItem, Me.TreeContextMenuItem9, Me.ListPropertiesContextMenuItem, Me.TreeContextMenuItem11, Me.ListContextMenuItem12})
        Me.ListContextMenu.Name = "ListContextMenu"
        Me.ListContextMenu.Size = New System.Drawing.Size(203, 220)
        '
        'ListNewContextMenuItem
        '
        Me.ListNewContextMenuItem.Enabled = False
        Me.ListNewContextMenuItem.Name = "ListNewContextMenuItem"
        Me.ListNewContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListNewContextMenuItem.Text = "&New"
        '
        'ListEditContextMenuItem
        '
        Me.ListEditContextMenuItem.Enabled = False
        Me.ListEditContextMenuItem.Name = "ListEditContextMenuItem"
        Me.ListEditContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListEditContextMenuItem.Text = "&Edit"
        '
        'ListDeleteContextMenuItem
        '
        Me.ListDeleteContextMenuItem.Enabled = False
        Me.ListDeleteContextMenuItem.Name = "ListDeleteContextMenuItem"
        Me.ListDeleteContextMenuItem.ShortcutKeyDisplayString = "Del"
        Me.ListDeleteContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListDeleteContextMenuItem.Text = "&Delete"
        '
        'TreeContextMenuItem4
        '
        Me.TreeContextMenuItem4.Name = "TreeContextMenuItem4"
        Me.TreeContextMenuItem4.Size = New System.Drawing.Size(199, 6)
        '
        'ListCopyContextMenuItem
        '
        Me.ListCopyContextMenuItem.Enabled = False
        Me.ListCopyContextMenuItem.Name = "ListCopyContextMenuItem"
        Me.ListCopyContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListCopyContextMenuItem.Text = "&Copy"
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        Me.TreeContextMenuItem6.Size = New System.Drawing.Size(199, 6)
        '
        'ListExportContextMenuItem
        '
        Me.ListExportContextMenuItem.Enabled = False
        Me.ListExportContextMenuItem.Name = "ListExportContextMenuItem"
        Me.ListExportContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListExportContextMenuItem.Text = "E&xport Selected List"
        '
        'ListRefreshContextMenuItem
        '
        Me.ListRefreshContextMenuItem.Name = "ListRefreshContextMenuItem"
        Me.ListRefreshContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListRefreshContextMenuItem.Text = "&Refresh Visible List"
        '
        'TreeContextMenuItem9
        '
        Me.TreeContextMenuItem9.Name = "TreeContextMenuItem9"
        Me.TreeContextMenuItem9.Size = New System.Drawing.Size(199, 6)
        '
        'ListPropertiesContextMenuItem
        '
        Me.ListPropertiesContextMenuItem.Enabled = False
        Me.ListPropertiesContextMenuItem.Name = "ListPropertiesContextMenuItem"
        Me.ListPropertiesContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListPropertiesContextMenuItem.Text = "Properti&es"
        '
        'TreeContextMenuItem11
        '
        Me.TreeContextMenuItem11.Name = "TreeContextMenuItem11"
        Me.TreeContextMenuItem11.Size = New System.Drawing.Size(199, 6)
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListExportCSVContextMenuItem, Me.ListExportXMLContextMenuItem})
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Size = New System.Drawing.Size(202, 22)
        Me.ListContextMenuItem12.Text = "&Export Selected Items"
        '
        'ListExportCSVContextMenuItem
        '
        Me.ListExportCSVContextMenuItem.Name = "ListExportCSVContextMenuItem"
        Me.ListExportCSVContextMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ListExportCSVContextMenuItem.Text = "&CSV/Excel File..."
        '
        'ListExportXMLContextMenuItem
        '
        Me.ListExportXMLContextMenuItem.Name = "ListExportXMLContextMenuItem"
        Me.ListExportXMLContextMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ListExportXMLContextMenuItem.Text = "&XML File..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Enabled = False
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Size = New System.Drawing.Size(196, 22)
        Me.mnuFileProperties.Text = "&Properties"
        '
        'txtExecutedBy
        '
        Me.txtExecutedBy.Location = New System.Drawing.Point(266, 20)
        Me.txtExecutedBy.Name = "txtExecutedBy"
        Me.txtExecutedBy.Size = New System.Drawing.Size(150, 20)
        Me.txtExecutedBy.TabIndex = 2
        '
        'lblExecutedBy
        '
        Me.lblExecutedBy.AutoSize = True
        Me.lblExecutedBy.Location = New System.Drawing.Point(186, 23)
        Me.lblExecutedBy.Name = "lblExecutedBy"
        Me.lblExecutedBy.Size = New System.Drawing.Size(64, 13)
        Me.lblExecutedBy.TabIndex = 13
        Me.lblExecutedBy.Text = "Executed By:"
        '
        'optSearchOr
        '
        Me.optSearchOr.Location = New System.Drawing.Point(484, 18)
        Me.optSearchOr.Name = "optSearchOr"
        Me.optSearchOr.Size = New System.Drawing.Size(44, 24)
        Me.optSearchOr.TabIndex = 3
        Me.optSearchOr.Text = "Or"
        '
        'optSearchAnd
        '
        Me.optSearchAnd.Checked = True
        Me.optSearchAnd.Location = New System.Drawing.Point(430, 18)
        Me.optSearchAnd.Name = "optSearchAnd"
        Me.optSearchAnd.Size = New System.Drawing.Size(52, 24)
        Me.optSearchAnd.TabIndex = 0
        Me.optSearchAnd.TabStop = True
        Me.optSearchAnd.Text = "And"
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PropertiesToolStripButton.Enabled = False
        Me.PropertiesToolStripButton.Image = CType(resources.GetObject("PropertiesToolStripButton.Image"), System.Drawing.Image)
        Me.PropertiesToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PropertiesToolStripButton.Tag = "Delete Existing Document"
        Me.PropertiesToolStripButton.Text = "Properties"
        Me.PropertiesToolStripButton.ToolTipText = "Property Selected Item(s)"
        '
        'StoreNameToolStripStatusLabel
        '
        Me.StoreNameToolStripStatusLabel.AutoSize = False
        Me.StoreNameToolStripStatusLabel.Name = "StoreNameToolStripStatusLabel"
        Me.StoreNameToolStripStatusLabel.Size = New System.Drawing.Size(350, 15)
        Me.StoreNameToolStripStatusLabel.Text = ""
        Me.StoreNameToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StoreNameToolStripStatusLabel.ToolTipText = "Name of the store that holds the current search/list of items."
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.AutoSize = False
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Size = New System.Drawing.Size(350, 15)
        Me.ComputerNameToolStripStatusLabel.Text = System.Environment.MachineName
        Me.ComputerNameToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ComputerNameToolStripStatusLabel.ToolTipText = "Name of the Computer connected to."
        '
        'mnuEditInvertSelection
        '
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        Me.mnuEditInvertSelection.Size = New System.Drawing.Size(224, 22)
        Me.mnuEditInvertSelection.Text = "&Invert Selection"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(199, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Enabled = False
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'InvertSelectionToolStripMenuItem
        '
        Me.InvertSelectionToolStripMenuItem.Enabled = False
        Me.InvertSelectionToolStripMenuItem.Name = "InvertSelectionToolStripMenuItem"
        Me.InvertSelectionToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.InvertSelectionToolStripMenuItem.Text = "&Invert Selection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'ListFindContextMenuItem
        '
        Me.ListFindContextMenuItem.Enabled = False
        Me.ListFindContextMenuItem.Name = "ListFindContextMenuItem"
        Me.ListFindContextMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ListFindContextMenuItem.Text = "&Find"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(221, 6)
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Enabled = False
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEditFind.Size = New System.Drawing.Size(224, 22)
        Me.mnuEditFind.Text = "&Find..."
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Enabled = False
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Size = New System.Drawing.Size(45, 22)
        Me.FindToolStripButton.Tag = "Delete Existing Document"
        Me.FindToolStripButton.Text = "Find"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.FindToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Enabled = False
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(45, 22)
        Me.CopyToolStripButton.Tag = "Delete Existing Document"
        Me.CopyToolStripButton.Text = "Copy"
        '
        'CopyToolStripSeparator
        '
        Me.CopyToolStripSeparator.Name = "CopyToolStripSeparator"
        Me.CopyToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'frmSearchDataQueries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 689)
        Me.Controls.Add(Me.MonthView1)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmSearchDataQueries"
        Me.Text = "Search Data Queries"
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraSearch As System.Windows.Forms.GroupBox
    Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
    Public WithEvents btnDate As System.Windows.Forms.Button
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents cmdNewSearch As System.Windows.Forms.Button
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents lblDate As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSearchName As System.Windows.Forms.Label
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemsToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileExportCSV As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileExportXML As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSend As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuSendItem_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuFileItem_15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ListNewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListEditContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListCopyContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListExportContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListRefreshContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListPropertiesContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ListExportCSVContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ListExportXMLContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtExecutedBy As System.Windows.Forms.TextBox
    Public WithEvents lblExecutedBy As System.Windows.Forms.Label
    Friend WithEvents optSearchOr As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchAnd As System.Windows.Forms.RadioButton
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ListFindContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
End Class
