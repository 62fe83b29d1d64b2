Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportBuildLogForm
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
        Me.lsvBuildLog = New MIROVAN.EnhControls.EnhListView()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.LogContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyLogContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshLogContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSuccess = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnErrors = New System.Windows.Forms.ToolStripButton()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuExportList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuListFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnWarnings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.LogContextMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvBuildLog
        '
        Me.lsvBuildLog.AllowColumnReorder = True
        Me.lsvBuildLog.ContextMenuStrip = Me.LogContextMenu
        Me.lsvBuildLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvBuildLog.FullRowSelect = True
        Me.lsvBuildLog.GridLines = True
        Me.lsvBuildLog.Location = New System.Drawing.Point(0, 36)
        Me.lsvBuildLog.MultiSelect = False
        Me.lsvBuildLog.Name = "lsvBuildLog"
        Me.lsvBuildLog.Size = New System.Drawing.Size(1264, 509)
        Me.lsvBuildLog.SmallImageList = Me.SmallIcons
        Me.lsvBuildLog.TabIndex = 1
        Me.lsvBuildLog.UseCompatibleStateImageBehavior = False
        Me.lsvBuildLog.View = System.Windows.Forms.View.Details
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Magenta
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnOpen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 545)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1264, 39)
        Me.Panel1.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(1173, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 26)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOpen.Enabled = False
        Me.btnOpen.Location = New System.Drawing.Point(1083, 5)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(84, 26)
        Me.btnOpen.TabIndex = 0
        Me.btnOpen.Text = "Goto"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'LogContextMenu
        '
        Me.LogContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyLogContextMenuItem, Me.LogContextMenuItem3, Me.RefreshLogContextMenuItem, Me.LogContextMenuItem6, Me.LogContextMenuItem10})
        Me.LogContextMenu.Name = "AssemblyContextMenu"
        Me.LogContextMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.LogContextMenu.Size = New System.Drawing.Size(201, 104)
        '
        'CopyLogContextMenuItem
        '
        Me.CopyLogContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.copy
        Me.CopyLogContextMenuItem.Name = "CopyLogContextMenuItem"
        Me.CopyLogContextMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CopyLogContextMenuItem.Text = "Copy"
        '
        'LogContextMenuItem3
        '
        Me.LogContextMenuItem3.Name = "LogContextMenuItem3"
        Me.LogContextMenuItem3.Size = New System.Drawing.Size(197, 6)
        '
        'RefreshLogContextMenuItem
        '
        Me.RefreshLogContextMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Refresh
        Me.RefreshLogContextMenuItem.Name = "RefreshLogContextMenuItem"
        Me.RefreshLogContextMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RefreshLogContextMenuItem.Text = "Refresh"
        '
        'LogContextMenuItem6
        '
        Me.LogContextMenuItem6.Name = "LogContextMenuItem6"
        Me.LogContextMenuItem6.Size = New System.Drawing.Size(197, 6)
        '
        'LogContextMenuItem10
        '
        Me.LogContextMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.DetailsToolStripMenuItem})
        Me.LogContextMenuItem10.Name = "LogContextMenuItem10"
        Me.LogContextMenuItem10.Size = New System.Drawing.Size(200, 22)
        Me.LogContextMenuItem10.Text = "Goto"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.guage_pointer
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.OpenToolStripMenuItem.Text = "Object"
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.details
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.DetailsToolStripMenuItem.Text = "Details"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAll, Me.ToolStripSeparator2, Me.btnSuccess, Me.ToolStripSeparator3, Me.btnErrors, Me.ToolStripSeparator4, Me.ContextMenuExportList, Me.ToolStripSeparator5, Me.ToolStripSeparator6, Me.ContextMenuListFind, Me.btnWarnings, Me.ToolStripSeparator7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1264, 36)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAll
        '
        Me.btnAll.Image = Global.MIROVAN.My.Resources.Resources.bg
        Me.btnAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAll.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(59, 33)
        Me.btnAll.Text = "Total 0"
        Me.btnAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'btnSuccess
        '
        Me.btnSuccess.Image = Global.MIROVAN.My.Resources.Resources.bgYellow
        Me.btnSuccess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSuccess.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnSuccess.Name = "btnSuccess"
        Me.btnSuccess.Size = New System.Drawing.Size(73, 33)
        Me.btnSuccess.Text = "Success 0"
        Me.btnSuccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSuccess.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'btnErrors
        '
        Me.btnErrors.Image = Global.MIROVAN.My.Resources.Resources.bgRed
        Me.btnErrors.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnErrors.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnErrors.Name = "btnErrors"
        Me.btnErrors.Size = New System.Drawing.Size(60, 33)
        Me.btnErrors.Text = "Error 0"
        Me.btnErrors.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnErrors.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'lblHR
        '
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHR.Enabled = False
        Me.lblHR.Location = New System.Drawing.Point(185, 4)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(0, 29)
        Me.lblHR.Text = "Label2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'ContextMenuExportList
        '
        Me.ContextMenuExportList.Image = Global.MIROVAN.My.Resources.Resources.icons8_export_32

        Me.ContextMenuExportList.Name = "ContextMenuExportList"
        Me.ContextMenuExportList.Size = New System.Drawing.Size(68, 33)
        Me.ContextMenuExportList.Text = "Export"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'ContextMenuListFind
        '
        Me.ContextMenuListFind.Image = Global.MIROVAN.My.Resources.Resources.magnifier
        Me.ContextMenuListFind.Name = "ContextMenuListFind"
        Me.ContextMenuListFind.Size = New System.Drawing.Size(53, 33)
        Me.ContextMenuListFind.Text = "Find"
        '
        'btnWarnings
        '
        Me.btnWarnings.Image = Global.MIROVAN.My.Resources.Resources.bgOrange
        Me.btnWarnings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWarnings.ImageTransparentColor = System.Drawing.Color.Black
        Me.btnWarnings.Name = "btnWarnings"
        Me.btnWarnings.Size = New System.Drawing.Size(84, 33)
        Me.btnWarnings.Text = "Warning 0"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 36)
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.MIROVAN.My.Resources.Resources.Refresh
        Me.btnRefresh.Location = New System.Drawing.Point(0, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 4
        '
        'ReportBuildLogForm
        '
        Me.AcceptButton = Me.btnOpen
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1264, 584)
        Me.Controls.Add(Me.lsvBuildLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ReportBuildLogForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build Report Log"
        Me.Panel1.ResumeLayout(False)
        Me.LogContextMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsvBuildLog As MIROVAN.EnhControls.EnhListView
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents LogContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyLogContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshLogContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSuccess As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnErrors As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuExportList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ContextMenuListFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnWarnings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btnRefresh As System.Windows.Forms.Button
End Class
End Namespace
