<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectDataQueries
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectDataQueries))
        Me.fraSearch = New System.Windows.Forms.GroupBox
        Me.MonthView1 = New System.Windows.Forms.MonthCalendar
        Me.btnDate = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.cmdNewSearch = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSearchName = New System.Windows.Forms.Label
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip
        Me.ItemsToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshListContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TreeContextMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ListContextMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.txtExecutedBy = New System.Windows.Forms.TextBox
        Me.lblExecutedBy = New System.Windows.Forms.Label
        Me.optSearchOr = New System.Windows.Forms.RadioButton
        Me.optSearchAnd = New System.Windows.Forms.RadioButton
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StoreNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.fraSearch.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSearch
        '
        Me.fraSearch.Controls.Add(Me.MonthView1)
        Me.fraSearch.Controls.Add(Me.btnDate)
        Me.fraSearch.Controls.Add(Me.txtDate)
        Me.fraSearch.Controls.Add(Me.cmdNewSearch)
        Me.fraSearch.Controls.Add(Me.cmdStop)
        Me.fraSearch.Controls.Add(Me.cmdSearch)
        Me.fraSearch.Controls.Add(Me.txtReference)
        Me.fraSearch.Controls.Add(Me.txtName)
        Me.fraSearch.Controls.Add(Me.lblDate)
        Me.fraSearch.Controls.Add(Me.Label1)
        Me.fraSearch.Controls.Add(Me.lblSearchName)
        Me.fraSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearch.Location = New System.Drawing.Point(8, 8)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Padding = New System.Windows.Forms.Padding(10)
        Me.fraSearch.Size = New System.Drawing.Size(446, 80)
        Me.fraSearch.TabIndex = 0
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "Search "
        '
        'MonthView1
        '
        Me.MonthView1.Location = New System.Drawing.Point(8, 32)
        Me.MonthView1.MaxSelectionCount = 365
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.ShowToday = False
        Me.MonthView1.ShowTodayCircle = False
        Me.MonthView1.TabIndex = 510
        Me.MonthView1.Visible = False
        '
        'btnDate
        '
        Me.btnDate.ImageList = Me.SmallIcons
        Me.btnDate.Location = New System.Drawing.Point(208, 48)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(20, 20)
        Me.btnDate.TabIndex = 50
        Me.btnDate.Visible = False
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.Yellow
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(104, 48)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(104, 20)
        Me.txtDate.TabIndex = 35
        Me.txtDate.Visible = False
        '
        'cmdNewSearch
        '
        Me.cmdNewSearch.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewSearch.Location = New System.Drawing.Point(320, 48)
        Me.cmdNewSearch.Name = "cmdNewSearch"
        Me.cmdNewSearch.Size = New System.Drawing.Size(120, 20)
        Me.cmdNewSearch.TabIndex = 70
        Me.cmdNewSearch.Tag = "N"
        Me.cmdNewSearch.Text = "&New Search"
        Me.cmdNewSearch.Visible = False
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Font = New System.Drawing.Font("Arial", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ImageList = Me.SmallIcons
        Me.cmdStop.Location = New System.Drawing.Point(256, 48)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(24, 20)
        Me.cmdStop.TabIndex = 60
        Me.cmdStop.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSearch.ImageList = Me.SmallIcons
        Me.cmdSearch.Location = New System.Drawing.Point(232, 48)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(20, 20)
        Me.cmdSearch.TabIndex = 55
        Me.cmdSearch.Visible = False
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.Color.Yellow
        Me.txtReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReference.Location = New System.Drawing.Point(320, 24)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(120, 20)
        Me.txtReference.TabIndex = 20
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Yellow
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(104, 24)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(104, 20)
        Me.txtName.TabIndex = 10
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(8, 48)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(104, 20)
        Me.lblDate.TabIndex = 30
        Me.lblDate.Text = "Execution Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDate.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(224, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Reference:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchName
        '
        Me.lblSearchName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchName.Location = New System.Drawing.Point(8, 24)
        Me.lblSearchName.Name = "lblSearchName"
        Me.lblSearchName.Size = New System.Drawing.Size(96, 20)
        Me.lblSearchName.TabIndex = 5
        Me.lblSearchName.Text = "Name:"
        Me.lblSearchName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvItems
        '
        Me.lsvItems.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lsvItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.HideSelection = False
        Me.lsvItems.Location = New System.Drawing.Point(8, 96)
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(446, 248)
        Me.lsvItems.TabIndex = 40
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripStatusLabel, Me.ProgressBar1, Me.ComputerNameToolStripStatusLabel, Me.StoreNameToolStripStatusLabel})
        Me.StatusBarStrip.Location = New System.Drawing.Point(0, 462)
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Size = New System.Drawing.Size(464, 24)
        Me.StatusBarStrip.TabIndex = 502
        Me.StatusBarStrip.Text = "sbStatusBar"
        '
        'ItemsToolStripStatusLabel
        '
        Me.ItemsToolStripStatusLabel.AutoToolTip = True
        Me.ItemsToolStripStatusLabel.AutoSize = False
        Me.ItemsToolStripStatusLabel.Name = "ItemsToolStripStatusLabel"
        Me.ItemsToolStripStatusLabel.Size = New System.Drawing.Size(220, 19)
        Me.ItemsToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 18)
        Me.ProgressBar1.Visible = False
        '
        'SmallIcons
        '
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Gray
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectListContextMenuItem, Me.TreeContextMenuItem6, Me.RefreshListContextMenuItem, Me.TreeContextMenuItem11, Me.ListContextMenuItem12})
        Me.ListContextMenu.Name = "ListContextMenu"
        Me.ListContextMenu.ShowImageMargin = False
        Me.ListContextMenu.Size = New System.Drawing.Size(82, 82)
        Me.ListContextMenu.Text = """"""
        '
        'SelectListContextMenuItem
        '
        Me.SelectListContextMenuItem.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Checked
        Me.SelectListContextMenuItem.Name = "SelectListContextMenuItem"
        Me.SelectListContextMenuItem.Size = New System.Drawing.Size(81, 22)
        Me.SelectListContextMenuItem.Tag = "lop"
        Me.SelectListContextMenuItem.Text = "&Select"
        '
        'TreeContextMenuItem6
        '
        Me.TreeContextMenuItem6.Name = "TreeContextMenuItem6"
        Me.TreeContextMenuItem6.Size = New System.Drawing.Size(78, 6)
        '
        'RefreshListContextMenuItem
        '
        Me.RefreshListContextMenuItem.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Refresh
        Me.RefreshListContextMenuItem.Name = "RefreshListContextMenuItem"
        Me.RefreshListContextMenuItem.Size = New System.Drawing.Size(81, 22)
        Me.RefreshListContextMenuItem.Tag = "lxm"
        Me.RefreshListContextMenuItem.Text = "&Refresh"
        '
        'TreeContextMenuItem11
        '
        Me.TreeContextMenuItem11.Name = "TreeContextMenuItem11"
        Me.TreeContextMenuItem11.Size = New System.Drawing.Size(78, 6)
        '
        'ListContextMenuItem12
        '
        Me.ListContextMenuItem12.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.infowhitebg
        Me.ListContextMenuItem12.Name = "ListContextMenuItem12"
        Me.ListContextMenuItem12.Size = New System.Drawing.Size(81, 22)
        Me.ListContextMenuItem12.Tag = "srp"
        Me.ListContextMenuItem12.Text = "&View"
        '
        'txtExecutedBy
        '
        Me.txtExecutedBy.BackColor = System.Drawing.Color.Yellow
        Me.txtExecutedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExecutedBy.Location = New System.Drawing.Point(104, 72)
        Me.txtExecutedBy.Name = "txtExecutedBy"
        Me.txtExecutedBy.Size = New System.Drawing.Size(216, 20)
        Me.txtExecutedBy.TabIndex = 508
        '
        'lblExecutedBy
        '
        Me.lblExecutedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExecutedBy.Location = New System.Drawing.Point(8, 72)
        Me.lblExecutedBy.Name = "lblExecutedBy"
        Me.lblExecutedBy.Size = New System.Drawing.Size(96, 20)
        Me.lblExecutedBy.TabIndex = 507
        Me.lblExecutedBy.Text = "Executed By:"
        Me.lblExecutedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optSearchOr
        '
        Me.optSearchOr.Enabled = False
        Me.optSearchOr.Location = New System.Drawing.Point(232, 24)
        Me.optSearchOr.Name = "optSearchOr"
        Me.optSearchOr.Size = New System.Drawing.Size(40, 17)
        Me.optSearchOr.TabIndex = 509
        Me.optSearchOr.Text = "Or"
        '
        'optSearchAnd
        '
        Me.optSearchAnd.Checked = True
        Me.optSearchAnd.Enabled = False
        Me.optSearchAnd.Location = New System.Drawing.Point(272, 24)
        Me.optSearchAnd.Name = "optSearchAnd"
        Me.optSearchAnd.Size = New System.Drawing.Size(48, 17)
        Me.optSearchAnd.TabIndex = 510
        Me.optSearchAnd.TabStop = True
        Me.optSearchAnd.Text = "And"
        '
        'btnSelect
        '
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelect.Font = New System.Drawing.Font("Lucida Sans", 8.5!, System.Drawing.FontStyle.Bold)
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelect.Location = New System.Drawing.Point(278, 432)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(88, 23)
        Me.btnSelect.TabIndex = 111
        Me.btnSelect.TabStop = False
        Me.btnSelect.Text = "&Select"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.5!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.Location = New System.Drawing.Point(370, 432)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.TabIndex = 110
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "&Close"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Checked
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(88, 22)
        Me.SelectAllToolStripMenuItem.Tag = "lop"
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'InvertSelectionToolStripMenuItem
        '
        Me.InvertSelectionToolStripMenuItem.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Transfer
        Me.InvertSelectionToolStripMenuItem.Name = "InvertSelectionToolStripMenuItem"
        Me.InvertSelectionToolStripMenuItem.Size = New System.Drawing.Size(88, 22)
        Me.InvertSelectionToolStripMenuItem.Tag = "loi"
        Me.InvertSelectionToolStripMenuItem.Text = "&Invert Selection"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(85, 6)
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.MyComputers_Icon
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Size = New System.Drawing.Size(12, 19)
        Me.ComputerNameToolStripStatusLabel.Text = " "
        Me.ComputerNameToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ComputerNameToolStripStatusLabel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'StoreNameToolStripStatusLabel
        '
        Me.StoreNameToolStripStatusLabel.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Db_16x16
        Me.StoreNameToolStripStatusLabel.Name = "StoreNameToolStripStatusLabel"
        Me.StoreNameToolStripStatusLabel.Size = New System.Drawing.Size(12, 19)
        Me.StoreNameToolStripStatusLabel.Text = " "
        Me.StoreNameToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StoreNameToolStripStatusLabel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'frmSelectDataQueries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 486)
        Me.Controls.Add(Me.optSearchAnd)
        Me.Controls.Add(Me.optSearchOr)
        Me.Controls.Add(Me.txtExecutedBy)
        Me.Controls.Add(Me.lblExecutedBy)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.fraSearch)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Seach_icon
        Me.KeyPreview = True
        Me.Name = "frmSelectDataQueries"
        Me.Text = "Select Queries"
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraSearch As System.Windows.Forms.GroupBox
    Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
    Public WithEvents btnDate As System.Windows.Forms.Button
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents cmdNewSearch As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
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
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtExecutedBy As System.Windows.Forms.TextBox
    Public WithEvents lblExecutedBy As System.Windows.Forms.Label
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
