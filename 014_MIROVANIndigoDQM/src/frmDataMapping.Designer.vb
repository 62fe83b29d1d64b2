<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataMapping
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
        Me.tabDesigner = New System.Windows.Forms.TabControl()
        Me.tabSchema = New System.Windows.Forms.TabPage()
        Me.pnlSchema = New System.Windows.Forms.Panel()
        Me.btnColumnProperties = New System.Windows.Forms.Button()
        Me.lblColumnProperties = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picColumn = New System.Windows.Forms.PictureBox()
        Me.ColumnProperties = New System.Windows.Forms.PropertyGrid()
        Me.lblDataTable = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblSelectData = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cboDataTables = New System.Windows.Forms.ComboBox()
        Me.lsvDataColumns = New MIROVAN.EnhControls.EnhListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.DataColumnsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataColumnsContextMenuEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuDisabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataColumnsContextMenuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataColumnsContextMenuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.DataColumnsContextMenuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataColumnsContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.mnuViewRDL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DataFilterToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataFilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFilterToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuDataClearFilters = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterDesignerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FilterDesignerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsAutoGenerate = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoGenerateToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AutoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewDataXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataDistinct = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistinctToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataColumnsContextMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewCSVToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenDataSource = New System.Windows.Forms.ToolStripButton()
        Me.btnCloseDataSource = New System.Windows.Forms.ToolStripButton()
        Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataOpenXQuery = New System.Windows.Forms.ToolStripMenuItem()
        Me.XQueryDesignerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuFileOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProjectAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDataTable = New System.Windows.Forms.Button()
        Me.ReportDataProperties = New System.Windows.Forms.PropertyGrid()
        Me.EditDataTableToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDataColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditDataMapping = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.DataColumnsContextMenuMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuMoveBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditMoveTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditMoveBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInvertSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataColumnsContextMenuInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditAddColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditInsertColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDeleteColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuReverseSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkTranspose = New System.Windows.Forms.CheckBox()
        Me.mnuEditDataManipulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSortAsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSortDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataColumnsContextMenuSortAsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataColumnsContextMenuSortDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabDesigner.SuspendLayout()
        Me.tabSchema.SuspendLayout()
        Me.pnlSchema.SuspendLayout()
        CType(Me.picColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOKCancel.SuspendLayout()
        Me.DataColumnsContextMenu.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabDesigner
        '
        Me.tabDesigner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabDesigner.Controls.Add(Me.tabSchema)
        Me.tabDesigner.Location = New System.Drawing.Point(4, 52)
        Me.tabDesigner.Name = "tabDesigner"
        Me.tabDesigner.SelectedIndex = 0
        Me.tabDesigner.Size = New System.Drawing.Size(580, 504)
        Me.tabDesigner.TabIndex = 7
        '
        'tabSchema
        '
        Me.tabSchema.Controls.Add(Me.pnlSchema)
        Me.tabSchema.Location = New System.Drawing.Point(4, 22)
        Me.tabSchema.Name = "tabSchema"
        Me.tabSchema.Size = New System.Drawing.Size(572, 478)
        Me.tabSchema.TabIndex = 1
        Me.tabSchema.Text = "XML Schema"
        '
        'pnlSchema
        '
        Me.pnlSchema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSchema.Controls.Add(Me.btnColumnProperties)
        Me.pnlSchema.Controls.Add(Me.lblColumnProperties)
        Me.pnlSchema.Controls.Add(Me.Label6)
        Me.pnlSchema.Controls.Add(Me.picColumn)
        Me.pnlSchema.Controls.Add(Me.ColumnProperties)
        Me.pnlSchema.Controls.Add(Me.lblDataTable)
        Me.pnlSchema.Controls.Add(Me.Label26)
        Me.pnlSchema.Controls.Add(Me.lblSelectData)
        Me.pnlSchema.Controls.Add(Me.PictureBox1)
        Me.pnlSchema.Controls.Add(Me.cboDataTables)
        Me.pnlSchema.Controls.Add(Me.lsvDataColumns)
        Me.pnlSchema.Controls.Add(Me.btnMoveDown)
        Me.pnlSchema.Controls.Add(Me.btnMoveUp)
        Me.pnlSchema.Location = New System.Drawing.Point(0, 0)
        Me.pnlSchema.Name = "pnlSchema"
        Me.pnlSchema.Size = New System.Drawing.Size(572, 478)
        Me.pnlSchema.TabIndex = 14
        '
        'btnColumnProperties
        '
        Me.btnColumnProperties.Location = New System.Drawing.Point(264, 452)
        Me.btnColumnProperties.Name = "btnColumnProperties"
        Me.btnColumnProperties.Size = New System.Drawing.Size(128, 23)
        Me.btnColumnProperties.TabIndex = 12
        Me.btnColumnProperties.Text = "Column Properties"
        '
        'lblColumnProperties
        '
        Me.lblColumnProperties.Location = New System.Drawing.Point(252, 76)
        Me.lblColumnProperties.Name = "lblColumnProperties"
        Me.lblColumnProperties.Size = New System.Drawing.Size(116, 16)
        Me.lblColumnProperties.TabIndex = 11
        Me.lblColumnProperties.Text = "[text]"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(251, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 22)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "5. Field options"
        '
        'picColumn
        '
        Me.picColumn.Location = New System.Drawing.Point(252, 48)
        Me.picColumn.Name = "picColumn"
        Me.picColumn.Size = New System.Drawing.Size(16, 16)
        Me.picColumn.TabIndex = 9
        Me.picColumn.TabStop = False
        '
        'ColumnProperties
        '
        Me.ColumnProperties.Location = New System.Drawing.Point(251, 100)
        Me.ColumnProperties.Name = "ColumnProperties"
        Me.ColumnProperties.Size = New System.Drawing.Size(317, 338)
        Me.ColumnProperties.TabIndex = 8
        '
        'lblDataTable
        '
        Me.lblDataTable.Location = New System.Drawing.Point(252, 20)
        Me.lblDataTable.Name = "lblDataTable"
        Me.lblDataTable.Size = New System.Drawing.Size(95, 22)
        Me.lblDataTable.TabIndex = 6
        Me.lblDataTable.Text = "[text]"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(251, 253)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(115, 22)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "4. Data columns"
        '
        'lblSelectData
        '
        Me.lblSelectData.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblSelectData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectData.ForeColor = System.Drawing.Color.White
        Me.lblSelectData.Location = New System.Drawing.Point(251, -1)
        Me.lblSelectData.Name = "lblSelectData"
        Me.lblSelectData.Size = New System.Drawing.Size(129, 22)
        Me.lblSelectData.TabIndex = 0
        Me.lblSelectData.Text = "3. Selected data"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(252, 276)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'cboDataTables
        '
        Me.cboDataTables.Location = New System.Drawing.Point(252, 48)
        Me.cboDataTables.Name = "cboDataTables"
        Me.cboDataTables.Size = New System.Drawing.Size(196, 21)
        Me.cboDataTables.TabIndex = 1
        '
        'lsvDataColumns
        '
        Me.lsvDataColumns.AllowColumnReorder = True
        Me.lsvDataColumns.CheckBoxes = True
        Me.lsvDataColumns.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lsvDataColumns.Location = New System.Drawing.Point(252, 300)
        Me.lsvDataColumns.Name = "lsvDataColumns"
        Me.lsvDataColumns.Size = New System.Drawing.Size(319, 150)
        Me.lsvDataColumns.TabIndex = 2
        Me.lsvDataColumns.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Font = New System.Drawing.Font("Wingdings 3", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnMoveDown.Image = Global.MIROVAN.IndigoDQM.My.Resources.cmdMoveDown
        Me.btnMoveDown.Location = New System.Drawing.Point(536, 328)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(20, 20)
        Me.btnMoveDown.TabIndex = 14
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Font = New System.Drawing.Font("Wingdings 3", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnMoveUp.Image = Global.MIROVAN.IndigoDQM.My.Resources.cmdMoveUp
        Me.btnMoveUp.Location = New System.Drawing.Point(536, 308)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(20, 20)
        Me.btnMoveUp.TabIndex = 13
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Location = New System.Drawing.Point(0, 560)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(292, 32)
        Me.pnlOKCancel.TabIndex = 106
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(120, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(204, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'DataColumnsContextMenu
        '
        Me.DataColumnsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataColumnsContextMenuEnabled, Me.DataColumnsContextMenuDisabled, Me.toolStripMenuItem1, Me.DataColumnsContextMenuProperties, Me.ToolStripSeparator2, Me.DataColumnsContextMenuCancel})
        Me.DataColumnsContextMenu.Name = "ActionsContextMenu"
        Me.DataColumnsContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.DataColumnsContextMenu.ShowCheckMargin = True
        Me.DataColumnsContextMenu.Size = New System.Drawing.Size(148, 126)
        '
        'DataColumnsContextMenuEnabled
        '
        Me.DataColumnsContextMenuEnabled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataColumnsContextMenuEnabled.Name = "DataColumnsContextMenuEnabled"
        Me.DataColumnsContextMenuEnabled.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuEnabled.Text = "&Enable"
        '
        'DataColumnsContextMenuDisabled
        '
        Me.DataColumnsContextMenuDisabled.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataColumnsContextMenuDisabled.Name = "DataColumnsContextMenuDisabled"
        Me.DataColumnsContextMenuDisabled.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuDisabled.Text = "&Disable"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(144, 6)
        '
        'DataColumnsContextMenuProperties
        '
        Me.DataColumnsContextMenuProperties.Name = "DataColumnsContextMenuProperties"
        Me.DataColumnsContextMenuProperties.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuProperties.Text = "Properties"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(144, 6)
        '
        'DataColumnsContextMenuCancel
        '
        Me.DataColumnsContextMenuCancel.Name = "DataColumnsContextMenuCancel"
        Me.DataColumnsContextMenuCancel.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuCancel.Text = "Cancel"
        '
        'lblDetails
        '
        Me.lblDetails.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetails.Location = New System.Drawing.Point(0, 22)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(287, 34)
        Me.lblDetails.TabIndex = 0
        Me.lblDetails.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(252, 456)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 16)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "Add"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(320, 456)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 16)
        Me.btnRemove.TabIndex = 13
        Me.btnRemove.Text = "Remove"
        '
        'DataColumnsContextMenuAdd
        '
        Me.DataColumnsContextMenuAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataColumnsContextMenuAdd.Name = "DataColumnsContextMenuAdd"
        Me.DataColumnsContextMenuAdd.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuAdd.Text = "Add column"
        '
        'DataColumnsContextMenuRemove
        '
        Me.DataColumnsContextMenuRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataColumnsContextMenuRemove.Name = "DataColumnsContextMenuRemove"
        Me.DataColumnsContextMenuRemove.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuRemove.Text = "&Remove"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'DataColumnsContextMenuSelectAll
        '
        Me.DataColumnsContextMenuSelectAll.Name = "DataColumnsContextMenuSelectAll"
        Me.DataColumnsContextMenuSelectAll.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuSelectAll.Text = "Select All"
        '
        'DataColumnsContextMenuInvertSelection
        '
        Me.DataColumnsContextMenuInvertSelection.Name = "DataColumnsContextMenuInvertSelection"
        Me.DataColumnsContextMenuInvertSelection.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(144, 6)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.PropertiesToolStripButton, Me.PropertiesToolStripSeparator, Me.RefreshToolStripButton, Me.ExitToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(584, 25)
        Me.ToolStrip.TabIndex = 108
        Me.ToolStrip.Text = "Standard"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileNew
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileOpen
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileSave
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        '
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
        Me.SaveToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'PropertiesToolStripButton
        '
        Me.PropertiesToolStripButton.Name = "PropertiesToolStripButton"
        Me.PropertiesToolStripButton.Size = New System.Drawing.Size(209, 22)
        Me.PropertiesToolStripButton.Text = "P&roperties..."
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        Me.PropertiesToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.Refresh
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RefreshToolStripButton.Text = "Refresh"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileClose
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Text = "Exit"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuDataClearFilters, Me.mnuTools, Me.mnuFileExportCSV, Me.mnuViewCSV, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(584, 24)
        Me.MainMenu1.TabIndex = 107
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.ToolStripSeparator12, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator10, Me.ToolStripSeparator7, Me.mnuFileRecent, Me.ToolStripSeparator11, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileNew
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileOpen
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileOpen.Text = "&Open..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(165, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = Global.MIROVAN.IndigoDQM.My.Resources.FileSave
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(165, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(165, 6)
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileRecent.Text = "Recent"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(165, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(168, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Size = New System.Drawing.Size(111, 22)
        Me.mnuViewMain.Text = "Schema"
        '
        'mnuViewDataXML
        '
        Me.mnuViewDataXML.Checked = True
        Me.mnuViewDataXML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewDataXML.Name = "mnuViewDataXML"
        Me.mnuViewDataXML.Size = New System.Drawing.Size(196, 22)
        Me.mnuViewDataXML.Text = "Data &XML"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(193, 6)
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Image = Global.MIROVAN.IndigoDQM.My.Resources.Refresh
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Size = New System.Drawing.Size(196, 22)
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpIndex.Text = "&Index..."
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpSearch.Text = "&Search..."
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        Me._mnuHelpItem_4.Size = New System.Drawing.Size(202, 6)
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpReadMe.Text = "&Read Me..."
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpTechSupport.Text = "&Technical Support"
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpMIROVAN.Text = "About &MIROVAN.example"
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        Me._mnuHelpItem_8.Size = New System.Drawing.Size(202, 6)
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpHardwareID.Text = "Get &Hardware ID..."
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpLicenseInfo.Text = "View License &Info..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(202, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(205, 22)
        Me.mnuHelpAbout.Text = "&About Data Integration"
        '
        'mnuViewRDL
        '
        Me.mnuViewRDL.Name = "mnuViewRDL"
        Me.mnuViewRDL.Size = New System.Drawing.Size(111, 22)
        Me.mnuViewRDL.Text = "RDL"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Size = New System.Drawing.Size(203, 6)
        Me.mnuFileProperties.Text = "P&roperties..."
        '
        'mnuViewDataGrid
        '
        Me.mnuViewDataGrid.Name = "mnuViewDataGrid"
        Me.mnuViewDataGrid.Size = New System.Drawing.Size(111, 22)
        Me.mnuViewDataGrid.Text = "Data Grid"
        '
        'FilterToolStripSeparator
        '
        Me.FilterToolStripSeparator.Name = "FilterToolStripSeparator"
        Me.FilterToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'DataFilterToolStripButton
        '
        Me.DataFilterToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.DataFilter
        Me.DataFilterToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DataFilterToolStripButton.Name = "DataFilterToolStripButton"
        Me.DataFilterToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DataFilterToolStripButton.Text = "Filters"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(183, 6)
        Me.DataToolStripMenuItem.Text = "&Data"
        '
        'DataFilterToolStripMenuItem
        '
        Me.DataFilterToolStripMenuItem.Name = "DataFilterToolStripMenuItem"
        Me.DataFilterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DataFilterToolStripMenuItem.Text = "&Filters"
        '
        'ClearFilterToolStripButton
        '
        Me.ClearFilterToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.FilterClear
        Me.ClearFilterToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearFilterToolStripButton.Name = "ClearFilterToolStripButton"
        Me.ClearFilterToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ClearFilterToolStripButton.Text = "Clear Filters"
        '
        'mnuDataClearFilters
        '
        Me.mnuDataClearFilters.Name = "mnuDataClearFilters"
        Me.mnuDataClearFilters.Size = New System.Drawing.Size(180, 22)
        Me.mnuDataClearFilters.Text = "&Clear Filters"
        '
        'FilterDesignerToolStripButton
        '
        Me.FilterDesignerToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.XQueryDesigner
        Me.FilterDesignerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FilterDesignerToolStripButton.Name = "FilterDesignerToolStripButton"
        Me.FilterDesignerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FilterDesignerToolStripButton.Text = "Filter Designer"
        Me.FilterDesignerToolStripButton.ToolTipText = "Filter Designer"
        '
        'FilterDesignerToolStripMenuItem
        '
        Me.FilterDesignerToolStripMenuItem.Name = "FilterDesignerToolStripMenuItem"
        Me.FilterDesignerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FilterDesignerToolStripMenuItem.Text = "Filter Designer..."
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsAutoGenerate})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsAutoGenerate
        '
        Me.mnuToolsAutoGenerate.Image = Global.MIROVAN.IndigoDQM.My.Resources.AutoGenerate
        Me.mnuToolsAutoGenerate.Name = "mnuToolsAutoGenerate"
        Me.mnuToolsAutoGenerate.Size = New System.Drawing.Size(255, 22)
        Me.mnuToolsAutoGenerate.Text = "&Auto Generate Data Columns..."
        '
        'AutoGenerateToolStripButton
        '
        Me.AutoGenerateToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.AutoGenerate
        Me.AutoGenerateToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AutoGenerateToolStripButton.Name = "AutoGenerateToolStripButton"
        Me.AutoGenerateToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AutoGenerateToolStripButton.Text = "Auto Generate Schema"
        Me.AutoGenerateToolStripButton.ToolTipText = "Auto Generate Schema"
        '
        'AutoToolStripSeparator
        '
        Me.AutoToolStripSeparator.Name = "AutoToolStripSeparator"
        Me.AutoToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ShowDataToolStripMenuItem
        '
        Me.ShowDataToolStripMenuItem.Name = "ShowDataToolStripMenuItem"
        Me.ShowDataToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ShowDataToolStripMenuItem.Text = "Options"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'mnuViewDataXSD
        '
        Me.mnuViewDataXSD.Checked = True
        Me.mnuViewDataXSD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewDataXSD.Name = "mnuViewDataXSD"
        Me.mnuViewDataXSD.Size = New System.Drawing.Size(196, 22)
        Me.mnuViewDataXSD.Text = "Data &XSD"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'mnuDataDistinct
        '
        Me.mnuDataDistinct.CheckOnClick = True
        Me.mnuDataDistinct.Name = "mnuDataDistinct"
        Me.mnuDataDistinct.Size = New System.Drawing.Size(180, 22)
        Me.mnuDataDistinct.Text = "&Distinct"
        '
        'DistinctToolStripButton
        '
        Me.DistinctToolStripButton.CheckOnClick = True
        Me.DistinctToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.Cut
        Me.DistinctToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DistinctToolStripButton.Name = "DistinctToolStripButton"
        Me.DistinctToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DistinctToolStripButton.Text = "Distinct Data"
        Me.DistinctToolStripButton.ToolTipText = "Select Distinct data"
        '
        'DataColumnsContextMenuCopy
        '
        Me.DataColumnsContextMenuCopy.Name = "DataColumnsContextMenuCopy"
        Me.DataColumnsContextMenuCopy.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuCopy.Text = "Copy"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'PreviewCSVToolStripButton
        '
        Me.PreviewCSVToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.PrintPreview
        Me.PreviewCSVToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviewCSVToolStripButton.Name = "PreviewCSVToolStripButton"
        Me.PreviewCSVToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PreviewCSVToolStripButton.Text = "Print Preview"
        '
        'mnuFileExportCSV
        '
        Me.mnuFileExportCSV.Name = "mnuFileExportCSV"
        Me.mnuFileExportCSV.Size = New System.Drawing.Size(96, 20)
        Me.mnuFileExportCSV.Text = "&Export CSV"
        '
        'mnuViewCSV
        '
        Me.mnuViewCSV.Name = "mnuViewCSV"
        Me.mnuViewCSV.Size = New System.Drawing.Size(89, 20)
        Me.mnuViewCSV.Text = "View &CSV"
        '
        'btnOpenDataSource
        '
        Me.btnOpenDataSource.Enabled = False
        Me.btnOpenDataSource.Image = Global.MIROVAN.IndigoDQM.My.Resources.ConnectTo
        Me.btnOpenDataSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenDataSource.Name = "btnOpenDataSource"
        Me.btnOpenDataSource.Size = New System.Drawing.Size(23, 22)
        Me.btnOpenDataSource.Text = "Connect To Data"
        Me.btnOpenDataSource.ToolTipText = "Connect To Data..."
        '
        'btnCloseDataSource
        '
        Me.btnCloseDataSource.Enabled = False
        Me.btnCloseDataSource.Image = Global.MIROVAN.IndigoDQM.My.Resources.DisconnectFrom
        Me.btnCloseDataSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCloseDataSource.Name = "btnCloseDataSource"
        Me.btnCloseDataSource.Size = New System.Drawing.Size(23, 22)
        Me.btnCloseDataSource.Text = "Disconnect from Data"
        '
        'ConnectionToolStripSeparator
        '
        Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
        Me.ConnectionToolStripSeparator.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFileOpenDataSource
        '
        Me.mnuFileOpenDataSource.Image = Global.MIROVAN.IndigoDQM.My.Resources.ConnectTo
        Me.mnuFileOpenDataSource.Name = "mnuFileOpenDataSource"
        Me.mnuFileOpenDataSource.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileOpenDataSource.Text = "&Connect To Data..."
        '
        'mnuFileCloseDataSource
        '
        Me.mnuFileCloseDataSource.Image = Global.MIROVAN.IndigoDQM.My.Resources.DisconnectFrom
        Me.mnuFileCloseDataSource.Name = "mnuFileCloseDataSource"
        Me.mnuFileCloseDataSource.Size = New System.Drawing.Size(204, 22)
        Me.mnuFileCloseDataSource.Text = "&Disconnect From Data..."
        '
        'ConnectToolStripSeparator
        '
        Me.ConnectToolStripSeparator.Name = "ConnectToolStripSeparator"
        Me.ConnectToolStripSeparator.Size = New System.Drawing.Size(6, 6)
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.DataNameToolStripStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.StatusBarStrip.Location = New System.Drawing.Point(0, 562)
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Size = New System.Drawing.Size(584, 22)
        Me.StatusBarStrip.TabIndex = 109
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.AutoToolTip = True
        Me.FileNameStatusLabel.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.FileNameStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Size = New System.Drawing.Size(330, 17)
        Me.FileNameStatusLabel.Text = "[FILE NAME]"
        Me.FileNameStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataNameToolStripStatusLabel
        '
        Me.DataNameToolStripStatusLabel.AutoToolTip = True
        Me.DataNameToolStripStatusLabel.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.DataNameToolStripStatusLabel.Name = "DataNameToolStripStatusLabel"
        Me.DataNameToolStripStatusLabel.Size = New System.Drawing.Size(100, 17)
        Me.DataNameToolStripStatusLabel.Text = "[DATA NAME]"
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.AutoToolTip = True
        Me.ComputerNameToolStripStatusLabel.BorderSides = CType(((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Size = New System.Drawing.Size(106, 17)
        Me.ComputerNameToolStripStatusLabel.Text = "[COMPUTER NAME]"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(168, 20)
        Me.mnuFileClose.Text = "&Close"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(165, 6)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(165, 6)
        '
        'mnuDataOpenXQuery
        '
        Me.mnuDataOpenXQuery.Name = "mnuDataOpenXQuery"
        Me.mnuDataOpenXQuery.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnuDataOpenXQuery.Size = New System.Drawing.Size(180, 22)
        Me.mnuDataOpenXQuery.Text = "&Open XQuery..."
        '
        'XQueryDesignerToolStripButton
        '
        Me.XQueryDesignerToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.XQueryDesigner
        Me.XQueryDesignerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.XQueryDesignerToolStripButton.Name = "XQueryDesignerToolStripButton"
        Me.XQueryDesignerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.XQueryDesignerToolStripButton.Text = "XQuery Designer"
        '
        'mnuFileOpenProject
        '
        Me.mnuFileOpenProject.Name = "mnuFileOpenProject"
        Me.mnuFileOpenProject.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileOpenProject.Text = "&Open Project..."
        '
        'mnuFileSaveProject
        '
        Me.mnuFileSaveProject.Name = "mnuFileSaveProject"
        Me.mnuFileSaveProject.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileSaveProject.Text = "&Save Project"
        '
        'mnuFileSaveProjectAs
        '
        Me.mnuFileSaveProjectAs.Name = "mnuFileSaveProjectAs"
        Me.mnuFileSaveProjectAs.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileSaveProjectAs.Text = "Save Project &As..."
        '
        'mnuFileCloseProject
        '
        Me.mnuFileCloseProject.Name = "mnuFileCloseProject"
        Me.mnuFileCloseProject.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileCloseProject.Text = "C&lose Project"
        '
        'ProjectToolStripSeparator
        '
        Me.ProjectToolStripSeparator.Name = "ProjectToolStripSeparator"
        Me.ProjectToolStripSeparator.Size = New System.Drawing.Size(169, 6)
        '
        'btnDataTable
        '
        Me.btnDataTable.Location = New System.Drawing.Point(323, 48)
        Me.btnDataTable.Name = "btnDataTable"
        Me.btnDataTable.Size = New System.Drawing.Size(20, 20)
        Me.btnDataTable.TabIndex = 7
        Me.btnDataTable.Text = "..."
        '
        'ReportDataProperties
        '
        Me.ReportDataProperties.Location = New System.Drawing.Point(3, 0)
        Me.ReportDataProperties.Name = "ReportDataProperties"
        Me.ReportDataProperties.Size = New System.Drawing.Size(285, 266)
        Me.ReportDataProperties.TabIndex = 13
        '
        'EditDataTableToolStripButton
        '
        Me.EditDataTableToolStripButton.Image = Global.MIROVAN.IndigoDQM.My.Resources.editproperties
        Me.EditDataTableToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditDataTableToolStripButton.Name = "EditDataTableToolStripButton"
        Me.EditDataTableToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EditDataTableToolStripButton.Text = "Properties"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditDataColumn, Me.ToolStripSeparator17, Me.mnuEditDataMapping})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditDataColumn
        '
        Me.mnuEditDataColumn.Name = "mnuEditDataColumn"
        Me.mnuEditDataColumn.Size = New System.Drawing.Size(167, 22)
        Me.mnuEditDataColumn.Text = "Data Column"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(164, 6)
        '
        'mnuEditDataMapping
        '
        Me.mnuEditDataMapping.Name = "mnuEditDataMapping"
        Me.mnuEditDataMapping.Size = New System.Drawing.Size(167, 22)
        Me.mnuEditDataMapping.Text = "Data Mapping"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(3, 28)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 12
        Me.lblStatus.Text = "[text]"
        '
        'DataColumnsContextMenuMoveTop
        '
        Me.DataColumnsContextMenuMoveTop.Name = "DataColumnsContextMenuMoveTop"
        Me.DataColumnsContextMenuMoveTop.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuMoveTop.Text = "Move to top"
        '
        'DataColumnsContextMenuMoveUp
        '
        Me.DataColumnsContextMenuMoveUp.Name = "DataColumnsContextMenuMoveUp"
        Me.DataColumnsContextMenuMoveUp.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuMoveUp.Text = "Move up"
        '
        'DataColumnsContextMenuMoveDown
        '
        Me.DataColumnsContextMenuMoveDown.Name = "DataColumnsContextMenuMoveDown"
        Me.DataColumnsContextMenuMoveDown.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuMoveDown.Text = "Move down"
        '
        'DataColumnsContextMenuMoveBottom
        '
        Me.DataColumnsContextMenuMoveBottom.Name = "DataColumnsContextMenuMoveBottom"
        Me.DataColumnsContextMenuMoveBottom.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuMoveBottom.Text = "Move to bottom"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(144, 6)
        '
        'mnuEditMoveTop
        '
        Me.mnuEditMoveTop.Name = "mnuEditMoveTop"
        Me.mnuEditMoveTop.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditMoveTop.Text = "Move to &top"
        '
        'mnuEditMoveUp
        '
        Me.mnuEditMoveUp.Name = "mnuEditMoveUp"
        Me.mnuEditMoveUp.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditMoveUp.Text = "Move &up"
        '
        'mnuEditMoveDown
        '
        Me.mnuEditMoveDown.Name = "mnuEditMoveDown"
        Me.mnuEditMoveDown.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditMoveDown.Text = "Move &down"
        '
        'mnuEditMoveBottom
        '
        Me.mnuEditMoveBottom.Name = "mnuEditMoveBottom"
        Me.mnuEditMoveBottom.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditMoveBottom.Text = "Move to &bottom"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(144, 6)
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditCopy.Text = "&Copy"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(144, 6)
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditSelectAll.Text = "Select All"
        '
        'mnuEditInvertSelection
        '
        Me.mnuEditInvertSelection.Name = "mnuEditInvertSelection"
        Me.mnuEditInvertSelection.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditInvertSelection.Text = "Invert Selection"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(144, 6)
        '
        'DataColumnsContextMenuInsert
        '
        Me.DataColumnsContextMenuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditAddColumn, Me.mnuEditInsertColumn, Me.mnuEditDeleteColumn})
        Me.DataColumnsContextMenuInsert.Name = "DataColumnsContextMenuInsert"
        Me.DataColumnsContextMenuInsert.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuInsert.Text = "Insert"
        '
        'mnuEditAddColumn
        '
        Me.mnuEditAddColumn.Name = "mnuEditAddColumn"
        Me.mnuEditAddColumn.Size = New System.Drawing.Size(136, 22)
        Me.mnuEditAddColumn.Text = "Add column"
        '
        'mnuEditInsertColumn
        '
        Me.mnuEditInsertColumn.Name = "mnuEditInsertColumn"
        Me.mnuEditInsertColumn.Size = New System.Drawing.Size(136, 22)
        Me.mnuEditInsertColumn.Text = "Attach"
        '
        'mnuEditDeleteColumn
        '
        Me.mnuEditDeleteColumn.Name = "mnuEditDeleteColumn"
        Me.mnuEditDeleteColumn.Size = New System.Drawing.Size(136, 22)
        Me.mnuEditDeleteColumn.Text = "Delete"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(144, 6)
        '
        'mnuEditReverse
        '
        Me.mnuEditReverse.Name = "mnuEditReverse"
        Me.mnuEditReverse.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditReverse.Text = "Reverse column selection"
        '
        'DataColumnsContextMenuReverseSelection
        '
        Me.DataColumnsContextMenuReverseSelection.Name = "DataColumnsContextMenuReverseSelection"
        Me.DataColumnsContextMenuReverseSelection.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuReverseSelection.Text = "Reverse Selection"
        '
        'chkTranspose
        '
        Me.chkTranspose.AutoSize = True
        Me.chkTranspose.Location = New System.Drawing.Point(0, 0)
        Me.chkTranspose.Name = "chkTranspose"
        Me.chkTranspose.Size = New System.Drawing.Size(15, 14)
        Me.chkTranspose.TabIndex = 14
        Me.chkTranspose.UseVisualStyleBackColor = True
        '
        'mnuEditDataManipulator
        '
        Me.mnuEditDataManipulator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuEditDataManipulator.Name = "mnuEditDataManipulator"
        Me.mnuEditDataManipulator.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditDataManipulator.Text = "Manipulator"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(144, 6)
        '
        'mnuEditSortAsc
        '
        Me.mnuEditSortAsc.Name = "mnuEditSortAsc"
        Me.mnuEditSortAsc.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditSortAsc.Text = "Sort &Ascending"
        '
        'mnuEditSortDesc
        '
        Me.mnuEditSortDesc.Name = "mnuEditSortDesc"
        Me.mnuEditSortDesc.Size = New System.Drawing.Size(147, 22)
        Me.mnuEditSortDesc.Text = "Sort &Descending"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(144, 6)
        '
        'DataColumnsContextMenuSortAsc
        '
        Me.DataColumnsContextMenuSortAsc.Name = "DataColumnsContextMenuSortAsc"
        Me.DataColumnsContextMenuSortAsc.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuSortAsc.Text = "Sort &Ascending"
        '
        'DataColumnsContextMenuSortDesc
        '
        Me.DataColumnsContextMenuSortDesc.Name = "DataColumnsContextMenuSortDesc"
        Me.DataColumnsContextMenuSortDesc.Size = New System.Drawing.Size(147, 22)
        Me.DataColumnsContextMenuSortDesc.Text = "Sort &Descending"
        '
        'frmDataMapping
        '
        Me.ClientSize = New System.Drawing.Size(584, 584)
        Me.Controls.Add(Me.tabDesigner)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Name = "frmDataMapping"
        Me.Text = "Data Integration"
        Me.tabDesigner.ResumeLayout(False)
        Me.tabSchema.ResumeLayout(False)
        Me.pnlSchema.ResumeLayout(False)
        CType(Me.picColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOKCancel.ResumeLayout(False)
        Me.DataColumnsContextMenu.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabDesigner As System.Windows.Forms.TabControl
    Friend WithEvents tabSchema As System.Windows.Forms.TabPage
    Private WithEvents pnlSchema As System.Windows.Forms.Panel
    Friend WithEvents btnColumnProperties As System.Windows.Forms.Button
    Public WithEvents lblColumnProperties As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents picColumn As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents lblDataTable As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblSelectData As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents cboDataTables As System.Windows.Forms.ComboBox
    Friend WithEvents lsvDataColumns As MIROVAN.EnhControls.EnhListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents btnMoveDown As System.Windows.Forms.Button
    Private WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents DataColumnsContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents DataColumnsContextMenuEnabled As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuDisabled As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumnsContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumnsContextMenuCancel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents btnAdd As System.Windows.Forms.Button
    Private WithEvents btnRemove As System.Windows.Forms.Button
    Private WithEvents DataColumnsContextMenuAdd As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuRemove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataColumnsContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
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
    Public WithEvents mnuViewRDL As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewDataGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuDataClearFilters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilterDesignerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsAutoGenerate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoGenerateToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AutoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuDataDistinct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistinctToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents DataColumnsContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewCSVToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuFileExportCSV As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViewCSV As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Private WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Private WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XQueryDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveProject As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveProjectAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseProject As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ProjectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDataTable As System.Windows.Forms.Button
    Friend WithEvents ReportDataProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents EditDataTableToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditDataColumn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditDataMapping As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents DataColumnsContextMenuMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditMoveTop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveDown As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditInvertSelection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataColumnsContextMenuInsert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditAddColumn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditInsertColumn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditDeleteColumn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditReverse As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuReverseSelection As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents chkTranspose As System.Windows.Forms.CheckBox
    Public WithEvents mnuEditDataManipulator As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSortAsc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSortDesc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataColumnsContextMenuSortAsc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataColumnsContextMenuSortDesc As System.Windows.Forms.ToolStripMenuItem
End Class
