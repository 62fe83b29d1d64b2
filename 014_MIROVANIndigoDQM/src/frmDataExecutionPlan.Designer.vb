<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataExecutionPlan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.ucAssetDescription = New frmDataExecutionPlan.AssetDescriptionBox()
        Me.lblCommandTimeout = New System.Windows.Forms.Label()
        Me.cboCommandTimeout = New System.Windows.Forms.ComboBox()
        Me.lblDataCommands = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.lblDataOutputs = New System.Windows.Forms.Label()
        Me.ucDataCommandsGrid = New frmDataExecutionPlan.DataOutputGrid()
        Me.DataOutputAttributes = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.DataCommandsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataCommandsEditContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCommandsAddContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataCommandsRefreshContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataCommandsSelectAllContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCommandsInvertSelectionContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCommandsMoveTopContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCommandsMoveBottomContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOutputsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataOutputsEditContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOutputsAddContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataOutputsRefreshContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCommandsContextMenu.SuspendLayout()
        Me.DataOutputsContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(410, 20)
        Me.txtName.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 43)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Text = "Description:"
        '
        'ucAssetDescription
        '
        Me.ucAssetDescription.Location = New System.Drawing.Point(120, 40)
        Me.ucAssetDescription.Multiline = True
        Me.ucAssetDescription.Name = "ucAssetDescription"
        Me.ucAssetDescription.Size = New System.Drawing.Size(410, 50)
        Me.ucAssetDescription.TabIndex = 1
        '
        'lblCommandTimeout
        '
        Me.lblCommandTimeout.AutoSize = True
        Me.lblCommandTimeout.Location = New System.Drawing.Point(12, 101)
        Me.lblCommandTimeout.Name = "lblCommandTimeout"
        Me.lblCommandTimeout.Text = "Command Timeout:"
        '
        'cboCommandTimeout
        '
        Me.cboCommandTimeout.Items.AddRange(New Object() {"30", "60", "120", "300", "600"})
        Me.cboCommandTimeout.Location = New System.Drawing.Point(120, 98)
        Me.cboCommandTimeout.Name = "cboCommandTimeout"
        Me.cboCommandTimeout.Size = New System.Drawing.Size(100, 21)
        Me.cboCommandTimeout.TabIndex = 2
        '
        'lblDataCommands
        '
        Me.lblDataCommands.AutoSize = True
        Me.lblDataCommands.Location = New System.Drawing.Point(12, 130)
        Me.lblDataCommands.Name = "lblDataCommands"
        Me.lblDataCommands.Text = "Data Queries (right-click to add):"
        '
        'ListView1
        '
        Me.ListView1.Columns.Add("Data Query", 490)
        Me.ListView1.ContextMenuStrip = Me.DataCommandsContextMenu
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 148)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(518, 130)
        Me.ListView1.TabIndex = 3
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'lblDataOutputs
        '
        Me.lblDataOutputs.AutoSize = True
        Me.lblDataOutputs.Location = New System.Drawing.Point(12, 285)
        Me.lblDataOutputs.Name = "lblDataOutputs"
        Me.lblDataOutputs.Text = "Data Outputs (right-click to add):"
        '
        'ucDataCommandsGrid
        '
        Me.ucDataCommandsGrid.Columns.Add("Data Output", 310)
        Me.ucDataCommandsGrid.ContextMenuStrip = Me.DataOutputsContextMenu
        Me.ucDataCommandsGrid.FullRowSelect = True
        Me.ucDataCommandsGrid.HideSelection = False
        Me.ucDataCommandsGrid.Location = New System.Drawing.Point(12, 303)
        Me.ucDataCommandsGrid.Name = "ucDataCommandsGrid"
        Me.ucDataCommandsGrid.Size = New System.Drawing.Size(340, 130)
        Me.ucDataCommandsGrid.TabIndex = 4
        Me.ucDataCommandsGrid.View = System.Windows.Forms.View.Details
        '
        'DataOutputAttributes
        '
        Me.DataOutputAttributes.Location = New System.Drawing.Point(360, 303)
        Me.DataOutputAttributes.Name = "DataOutputAttributes"
        Me.DataOutputAttributes.Size = New System.Drawing.Size(170, 130)
        Me.DataOutputAttributes.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(374, 445)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(455, 445)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Cancel"
        '
        'DataCommandsContextMenu
        '
        Me.DataCommandsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataCommandsEditContextMenu, Me.DataCommandsAddContextMenu, Me.ToolStripSeparator13, Me.DataCommandsRefreshContextMenu, Me.ToolStripSeparator22, Me.DataCommandsSelectAllContextMenu, Me.DataCommandsInvertSelectionContextMenu, Me.DataCommandsMoveTopContextMenu, Me.DataCommandsMoveBottomContextMenu})
        Me.DataCommandsContextMenu.Name = "DataCommandsContextMenu"
        Me.DataCommandsEditContextMenu.Name = "DataCommandsEditContextMenu"
        Me.DataCommandsEditContextMenu.Text = "&Edit"
        Me.DataCommandsAddContextMenu.Name = "DataCommandsAddContextMenu"
        Me.DataCommandsAddContextMenu.Text = "&Add Data Queries..."
        Me.DataCommandsRefreshContextMenu.Name = "DataCommandsRefreshContextMenu"
        Me.DataCommandsRefreshContextMenu.Text = "&Refresh"
        Me.DataCommandsSelectAllContextMenu.Name = "DataCommandsSelectAllContextMenu"
        Me.DataCommandsSelectAllContextMenu.Text = "Select &All"
        Me.DataCommandsInvertSelectionContextMenu.Name = "DataCommandsInvertSelectionContextMenu"
        Me.DataCommandsInvertSelectionContextMenu.Text = "&Invert Selection"
        Me.DataCommandsMoveTopContextMenu.Name = "DataCommandsMoveTopContextMenu"
        Me.DataCommandsMoveTopContextMenu.Text = "Move to &Top"
        Me.DataCommandsMoveBottomContextMenu.Name = "DataCommandsMoveBottomContextMenu"
        Me.DataCommandsMoveBottomContextMenu.Text = "Move to &Bottom"
        '
        'DataOutputsContextMenu
        '
        Me.DataOutputsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataOutputsEditContextMenu, Me.DataOutputsAddContextMenu, Me.ToolStripSeparator19, Me.DataOutputsRefreshContextMenu})
        Me.DataOutputsContextMenu.Name = "DataOutputsContextMenu"
        Me.DataOutputsEditContextMenu.Name = "DataOutputsEditContextMenu"
        Me.DataOutputsEditContextMenu.Text = "&Edit"
        Me.DataOutputsAddContextMenu.Name = "DataOutputsAddContextMenu"
        Me.DataOutputsAddContextMenu.Text = "&Add Data Outputs..."
        Me.DataOutputsRefreshContextMenu.Name = "DataOutputsRefreshContextMenu"
        Me.DataOutputsRefreshContextMenu.Text = "&Refresh"
        '
        'frmDataExecutionPlan
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(542, 480)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.ucAssetDescription)
        Me.Controls.Add(Me.lblCommandTimeout)
        Me.Controls.Add(Me.cboCommandTimeout)
        Me.Controls.Add(Me.lblDataCommands)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblDataOutputs)
        Me.Controls.Add(Me.ucDataCommandsGrid)
        Me.Controls.Add(Me.DataOutputAttributes)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataExecutionPlan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Execution Plan"
        Me.DataCommandsContextMenu.ResumeLayout(False)
        Me.DataOutputsContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents ucAssetDescription As frmDataExecutionPlan.AssetDescriptionBox
    Friend WithEvents lblCommandTimeout As System.Windows.Forms.Label
    Friend WithEvents cboCommandTimeout As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataCommands As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents lblDataOutputs As System.Windows.Forms.Label
    Friend WithEvents ucDataCommandsGrid As frmDataExecutionPlan.DataOutputGrid
    Friend WithEvents DataOutputAttributes As System.Windows.Forms.ListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
