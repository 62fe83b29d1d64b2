<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectDataOutputs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectDataOutputs))
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.cmdNewSearch = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSearchName = New System.Windows.Forms.Label()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemsToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.optSearchOr = New System.Windows.Forms.RadioButton()
        Me.optSearchAnd = New System.Windows.Forms.RadioButton()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StoreNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.fraSearch.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSearch
        '
        Me.fraSearch.Controls.Add(Me.cmdNewSearch)
        Me.fraSearch.Controls.Add(Me.cmdStop)
        Me.fraSearch.Controls.Add(Me.cmdSearch)
        Me.fraSearch.Controls.Add(Me.txtReference)
        Me.fraSearch.Controls.Add(Me.txtName)
        Me.fraSearch.Controls.Add(Me.Label1)
        Me.fraSearch.Controls.Add(Me.lblSearchName)
        Me.fraSearch.Location = New System.Drawing.Point(14, 8)
        Me.fraSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Padding = New System.Windows.Forms.Padding(4)
        Me.fraSearch.Size = New System.Drawing.Size(510, 130)
        Me.fraSearch.TabIndex = 0
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "Search Options"
        '
        'cmdNewSearch
        '
        Me.cmdNewSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdNewSearch.Location = New System.Drawing.Point(230, 48)
        Me.cmdNewSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNewSearch.Name = "cmdNewSearch"
        Me.cmdNewSearch.Size = New System.Drawing.Size(69, 27)
        Me.cmdNewSearch.TabIndex = 2
        Me.cmdNewSearch.Text = "Clear"
        Me.cmdNewSearch.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdStop.Location = New System.Drawing.Point(230, 90)
        Me.cmdStop.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(69, 27)
        Me.cmdStop.TabIndex = 3
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSearch.Location = New System.Drawing.Point(426, 48)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(74, 27)
        Me.cmdSearch.TabIndex = 4
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(72, 90)
        Me.txtReference.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(149, 22)
        Me.txtReference.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(72, 48)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(149, 22)
        Me.txtName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 96)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 28)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Ref:"
        '
        'lblSearchName
        '
        Me.lblSearchName.Location = New System.Drawing.Point(13, 54)
        Me.lblSearchName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSearchName.Name = "lblSearchName"
        Me.lblSearchName.Size = New System.Drawing.Size(52, 28)
        Me.lblSearchName.TabIndex = 0
        Me.lblSearchName.Text = "Name:"
        '
        'lsvItems
        '
        Me.lsvItems.Location = New System.Drawing.Point(14, 150)
        Me.lsvItems.Margin = New System.Windows.Forms.Padding(4)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(510, 645)
        Me.lsvItems.TabIndex = 6
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripStatusLabel, Me.ProgressBar1, Me.ComputerNameToolStripStatusLabel, Me.StoreNameToolStripStatusLabel})
        Me.StatusBarStrip.Location = New System.Drawing.Point(0, 846)
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Size = New System.Drawing.Size(537, 30)
        Me.StatusBarStrip.TabIndex = 7
        Me.StatusBarStrip.Text = "StatusStrip1"
        '
        'ItemsToolStripStatusLabel
        '
        Me.ItemsToolStripStatusLabel.Name = "ItemsToolStripStatusLabel"
        Me.ItemsToolStripStatusLabel.Size = New System.Drawing.Size(110, 25)
        Me.ItemsToolStripStatusLabel.Text = "0 Data Output"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(180, 24)
        Me.ProgressBar1.Visible = False
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'ListContextMenu
        '
        Me.ListContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectListContextMenuItem, Me.TreeContextMenuItem6, Me.RefreshListContextMenuItem, Me.TreeContextMenuItem11, Me.ListContextMenuItem12})
        Me.ListContextMenu.Name = "StatusContextMenu"
        Me.ListContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ListContextMenu.Size = New System.Drawing.Size(171, 108)
        '
        'SelectListContextMenuItem
        '
        Me.SelectListContextMenuItem.Image = CType(resources.GetObject("SelectListContextMenuItem.Image"), System.Drawing.Image)
        Me.SelectListContextMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SelectListContextMenuItem.Name = "SelectListContextMenuItem"
        Me.SelectListContextMenuItem.Size = New System.Drawing.Size(170, 26)
        Me.SelectListContextMenuItem.Text = "Select All"
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        Me.TreeContextMenuItem6.Size = New System.Drawing.Size(167, 6)
        '
        'RefreshListContextMenuItem
        '
        Me.RefreshListContextMenuItem.Image = CType(resources.GetObject("RefreshListContextMenuItem.Image"), System.Drawing.Image)
        Me.RefreshListContextMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Size = New System.Drawing.Size(170, 26)
        Me.RefreshListContextMenuItem.Text = "Refresh"
        '
        'TreeContextMenuItem11
        '
        Me.TreeContextMenuItem11.Name = "TreeContextMenuItem11"
        Me.TreeContextMenuItem11.Size = New System.Drawing.Size(167, 6)
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.Image = CType(resources.GetObject("ListContextMenuItem12.Image"), System.Drawing.Image)
        Me.ListContextMenuItem12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Size = New System.Drawing.Size(170, 26)
        Me.ListContextMenuItem12.Text = "Invert Selected"
        '
        'optSearchOr
        '
        Me.optSearchOr.AutoSize = True
        Me.optSearchOr.Location = New System.Drawing.Point(79, 18)
        Me.optSearchOr.Margin = New System.Windows.Forms.Padding(4)
        Me.optSearchOr.Name = "optSearchOr"
        Me.optSearchOr.Size = New System.Drawing.Size(44, 21)
        Me.optSearchOr.TabIndex = 0
        Me.optSearchOr.TabStop = True
        Me.optSearchOr.Text = "Or"
        Me.optSearchOr.UseVisualStyleBackColor = True
        '
        'optSearchAnd
        '
        Me.optSearchAnd.AutoSize = True
        Me.optSearchAnd.Location = New System.Drawing.Point(16, 18)
        Me.optSearchAnd.Margin = New System.Windows.Forms.Padding(4)
        Me.optSearchAnd.Name = "optSearchAnd"
        Me.optSearchAnd.Size = New System.Drawing.Size(55, 21)
        Me.optSearchAnd.TabIndex = 1
        Me.optSearchAnd.TabStop = True
        Me.optSearchAnd.Text = "And"
        Me.optSearchAnd.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSelect.Location = New System.Drawing.Point(134, 802)
        Me.btnSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(124, 33)
        Me.btnSelect.TabIndex = 9
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(274, 802)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 33)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'InvertSelectionToolStripMenuItem
        '
        Me.InvertSelectionToolStripMenuItem.Name = "InvertSelectionToolStripMenuItem"
        Me.InvertSelectionToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InvertSelectionToolStripMenuItem.Text = "Invert Selected"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Size = New System.Drawing.Size(35, 25)
        Me.ComputerNameToolStripStatusLabel.Text = "Host"
        '
        'StoreNameToolStripStatusLabel
        '
        Me.StoreNameToolStripStatusLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StoreNameToolStripStatusLabel.Name = "StoreNameToolStripStatusLabel"
        Me.StoreNameToolStripStatusLabel.Size = New System.Drawing.Size(45, 25)
        Me.StoreNameToolStripStatusLabel.Text = "Store"
        '
        'frmSelectDataOutputs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 876)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.fraSearch)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(551, 670)
        Me.Name = "frmSelectDataOutputs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Corporate Search"
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraSearch As System.Windows.Forms.GroupBox
    Public WithEvents cmdNewSearch As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSearchName As System.Windows.Forms.Label
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemsToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optSearchOr As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchAnd As System.Windows.Forms.RadioButton
    Public WithEvents btnSelect As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StoreNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
