Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportPublishingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportPublishingForm))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.imgQuery = New System.Windows.Forms.PictureBox()
        Me.ExportTitle = New System.Windows.Forms.Label()
        Me.lblExportInfo = New System.Windows.Forms.Label()
        Me.bwkPublish = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExecuteToolStripMenuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextMenuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.pnlPublish = New System.Windows.Forms.Panel()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSelectInfo = New System.Windows.Forms.Label()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.imgQuery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.pnlPublish.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(227, Byte), Integer))
        Resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnExecute
        '
        Me.btnExecute.FlatAppearance.BorderSize = 0
        Resources.ApplyResources(Me.btnExecute, "btnExecute")
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'imgQuery
        '
        Me.imgQuery.Image = Global.MIROVAN.My.Resources.Resources.datasource_32
        Resources.ApplyResources(Me.imgQuery, "imgQuery")
        Me.imgQuery.Name = "imgQuery"
        Me.imgQuery.TabStop = False
        '
        'ExportTitle
        '
        Resources.ApplyResources(Me.ExportTitle, "ExportTitle")
        Me.ExportTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.ExportTitle.Name = "ExportTitle"
        '
        'lblExportInfo
        '
        Resources.ApplyResources(Me.lblExportInfo, "lblExportInfo")
        Me.lblExportInfo.Name = "lblExportInfo"
        '
        'bwkPublish
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'tmrUpdate
        '
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExecuteToolStripMenuRun, Me.ExecuteToolStripSeparator, Me.ListContextMenuSelectAll, Me.ListContextMenuClear, Me.toolStripMenuItem1, Me.ListContextMenuRefresh, Me.ToolStripSeparator34, Me.CancelToolStripMenuItem1})
        Me.ListContextMenu.Name = "ResultsContextMenu"
        Resources.ApplyResources(Me.ListContextMenu, "ListContextMenu")
        '
        'ExecuteToolStripMenuRun
        '
        Me.ExecuteToolStripMenuRun.Image = Global.MIROVAN.My.Resources.Resources.publish_16
        Me.ExecuteToolStripMenuRun.Name = "ExecuteToolStripMenuRun"
        Resources.ApplyResources(Me.ExecuteToolStripMenuRun, "ExecuteToolStripMenuRun")
        '
        'ExecuteToolStripSeparator
        '
        Me.ExecuteToolStripSeparator.Name = "ExecuteToolStripSeparator"
        Resources.ApplyResources(Me.ExecuteToolStripSeparator, "ExecuteToolStripSeparator")
        '
        'ListContextMenuSelectAll
        '
        Me.ListContextMenuSelectAll.Name = "ListContextMenuSelectAll"
        Resources.ApplyResources(Me.ListContextMenuSelectAll, "ListContextMenuSelectAll")
        '
        'ListContextMenuClear
        '
        Me.ListContextMenuClear.Name = "ListContextMenuClear"
        Resources.ApplyResources(Me.ListContextMenuClear, "ListContextMenuClear")
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Resources.ApplyResources(Me.toolStripMenuItem1, "toolStripMenuItem1")
        '
        'ListContextMenuRefresh
        '
        Me.ListContextMenuRefresh.Image = Global.MIROVAN.My.Resources.Resources.sync_16
        Me.ListContextMenuRefresh.Name = "ListContextMenuRefresh"
        Resources.ApplyResources(Me.ListContextMenuRefresh, "ListContextMenuRefresh")
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Resources.ApplyResources(Me.ToolStripSeparator34, "ToolStripSeparator34")
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Image = Global.MIROVAN.My.Resources.Resources.DeleteRed_16x
        Me.CancelToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Resources.ApplyResources(Me.CancelToolStripMenuItem1, "CancelToolStripMenuItem1")
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Step = 1
        '
        'pnlPublish
        '
        Me.pnlPublish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPublish.Controls.Add(Me.lblSelectInfo)
        Me.pnlPublish.Controls.Add(Me.chkSelectAll)
        Me.pnlPublish.Controls.Add(Me.lsvItems)
        Resources.ApplyResources(Me.pnlPublish, "pnlPublish")
        Me.pnlPublish.Name = "pnlPublish"
        '
        'chkSelectAll
        '
        Resources.ApplyResources(Me.chkSelectAll, "chkSelectAll")
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'lsvItems
        '
        Me.lsvItems.AllowDrop = True
        Me.lsvItems.BackColor = System.Drawing.Color.White
        Me.lsvItems.CheckBoxes = True
        Me.lsvItems.ContextMenuStrip = Me.ListContextMenu
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.GridLines = True
        Me.lsvItems.HideSelection = False
        Me.lsvItems.LargeImageList = Me.SmallIcons
        resources.ApplyResources(Me.lsvItems, "lsvItems")
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(227, Byte), Integer))
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblSelectInfo
        '
        resources.ApplyResources(Me.lblSelectInfo, "lblSelectInfo")
        Me.lblSelectInfo.Name = "lblSelectInfo"
        '
        'SmallIcons
        '
        Me.SmallIcons.ImageStream = CType(resources.GetObject("SmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallIcons.Images.SetKeyName(0, "directory_yellow_32.jpg")
        '
        'ReportPublishingForm
        '
        Resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.pnlPublish)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblExportInfo)
        Me.Controls.Add(Me.ExportTitle)
        Me.Controls.Add(Me.imgQuery)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportPublishingForm"
        Me.ShowIcon = False
        CType(Me.imgQuery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.pnlPublish.ResumeLayout(False)
        Me.pnlPublish.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Public WithEvents imgQuery As System.Windows.Forms.PictureBox
    Public WithEvents ExportTitle As System.Windows.Forms.Label
    Friend WithEvents lblExportInfo As System.Windows.Forms.Label
    Friend WithEvents bwkPublish As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExecuteToolStripMenuRun As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ListContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ListContextMenuClear As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuRefresh As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents pnlPublish As System.Windows.Forms.Panel
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSelectInfo As System.Windows.Forms.Label
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
End Class
End Namespace
