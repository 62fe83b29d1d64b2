Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportPropertiesForm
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDesigner = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Properties = New System.Windows.Forms.PropertyGrid()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ImagePreview = New System.Windows.Forms.PictureBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.ImageProperties = New System.Windows.Forms.PropertyGrid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnImageProperties = New System.Windows.Forms.Button()
        Me.btnClearFilter = New System.Windows.Forms.Button()
        Me.btnDataFilter = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.chkEnablePreview = New System.Windows.Forms.CheckBox()
        Me.btnRDL = New System.Windows.Forms.Button()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPublish = New System.Windows.Forms.Button()
        Me.btnDataMapping = New System.Windows.Forms.Button()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.ImagePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(331, 411)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(113, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(464, 411)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(113, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSave.Location = New System.Drawing.Point(44, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(41, 29)
        Me.btnSave.TabIndex = 23
        Me.btnSave.Text = "Save"
        '
        'btnOpen
        '
        Me.btnOpen.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOpen.Location = New System.Drawing.Point(3, 3)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(41, 29)
        Me.btnOpen.TabIndex = 25
        Me.btnOpen.Text = "Open"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(40, 40)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnOpen)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(90, 35)
        Me.Panel1.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDesigner)
        Me.Panel2.Location = New System.Drawing.Point(191, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(96, 35)
        Me.Panel2.TabIndex = 28
        '
        'btnDesigner
        '
        Me.btnDesigner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDesigner.Location = New System.Drawing.Point(0, 0)
        Me.btnDesigner.Name = "btnDesigner"
        Me.btnDesigner.Size = New System.Drawing.Size(96, 35)
        Me.btnDesigner.TabIndex = 26
        Me.btnDesigner.Text = "Designer"
        Me.btnDesigner.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 70)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Properties)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(580, 335)
        Me.SplitContainer1.SplitterDistance = 298
        Me.SplitContainer1.TabIndex = 29
        Me.SplitContainer1.TabStop = False
        '
        'Properties
        '
        Me.Properties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Properties.Location = New System.Drawing.Point(0, 0)
        Me.Properties.Name = "Properties"
        Me.Properties.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
        Me.Properties.Size = New System.Drawing.Size(298, 326)
        Me.Properties.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ImagePreview)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnRefresh)
        Me.SplitContainer2.Panel1MinSize = 50
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ImageProperties)
        Me.SplitContainer2.Panel2MinSize = 90
        Me.SplitContainer2.Size = New System.Drawing.Size(278, 326)
        Me.SplitContainer2.SplitterDistance = 230
        Me.SplitContainer2.TabIndex = 0
        '
        'ImagePreview
        '
        Me.ImagePreview.ContextMenuStrip = Me.ImageContextMenuStrip
        Me.ImagePreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImagePreview.Location = New System.Drawing.Point(0, 0)
        Me.ImagePreview.Name = "ImagePreview"
        Me.ImagePreview.Size = New System.Drawing.Size(278, 230)
        Me.ImagePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ImagePreview.TabIndex = 1
        Me.ImagePreview.TabStop = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnRefresh.Location = New System.Drawing.Point(0, 206)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(278, 24)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'ImageProperties
        '
        Me.ImageProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageProperties.Location = New System.Drawing.Point(0, 0)
        Me.ImageProperties.Name = "ImageProperties"
        Me.ImageProperties.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.ImageProperties.Size = New System.Drawing.Size(278, 92)
        Me.ImageProperties.TabIndex = 0
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Important"
        '
        'btnImageProperties
        '
        Me.btnImageProperties.Location = New System.Drawing.Point(231, 37)
        Me.btnImageProperties.Name = "btnImageProperties"
        Me.btnImageProperties.Size = New System.Drawing.Size(46, 30)
        Me.btnImageProperties.TabIndex = 30
        Me.btnImageProperties.Text = "Image"
        Me.ToolTip1.SetToolTip(Me.btnImageProperties, "Alter Image Settings")
        '
        'btnClearFilter
        '
        Me.btnClearFilter.Location = New System.Drawing.Point(135, 36)
        Me.btnClearFilter.Name = "btnClearFilter"
        Me.btnClearFilter.Size = New System.Drawing.Size(46, 30)
        Me.btnClearFilter.TabIndex = 33
        Me.btnClearFilter.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnClearFilter, "Clears Report Data Filter")
        '
        'btnDataFilter
        '
        Me.btnDataFilter.Location = New System.Drawing.Point(87, 36)
        Me.btnDataFilter.Name = "btnDataFilter"
        Me.btnDataFilter.Size = New System.Drawing.Size(46, 30)
        Me.btnDataFilter.TabIndex = 32
        Me.btnDataFilter.Text = "Filter"
        Me.ToolTip1.SetToolTip(Me.btnDataFilter, "Filter Report Data Query")
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(183, 36)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(46, 30)
        Me.btnPreview.TabIndex = 35
        Me.btnPreview.Text = "View"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "Preview Report")
        '
        'chkEnablePreview
        '
        Me.chkEnablePreview.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEnablePreview.Location = New System.Drawing.Point(495, 5)
        Me.chkEnablePreview.Name = "chkEnablePreview"
        Me.chkEnablePreview.Size = New System.Drawing.Size(75, 25)
        Me.chkEnablePreview.TabIndex = 2
        Me.chkEnablePreview.Text = "Live Preview"
        Me.ToolTip1.SetToolTip(Me.chkEnablePreview, "Live Preview")
        Me.chkEnablePreview.UseVisualStyleBackColor = True
        '
        'btnRDL
        '
        Me.btnRDL.Location = New System.Drawing.Point(39, 36)
        Me.btnRDL.Name = "btnRDL"
        Me.btnRDL.Size = New System.Drawing.Size(46, 30)
        Me.btnRDL.TabIndex = 31
        Me.btnRDL.Text = "RDL"
        Me.ToolTip1.SetToolTip(Me.btnRDL, "Manage RDL Reports / Run")
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(24, 24)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageContextMenuStrip
        '
        Me.ImageContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveImageToolStripMenuItem, Me.ToolStripSeparator2, Me.CopyImageToolStripMenuItem, Me.ToolStripSeparator17, Me.RefreshImageToolStripMenuItem, Me.ToolStripSeparator6, Me.PreviewImageToolStripMenuItem, Me.ToolStripSeparator19, Me.CancelToolStripMenuItem})
        Me.ImageContextMenuStrip.Name = "ImageContextMenuStrip"
        Me.ImageContextMenuStrip.Size = New System.Drawing.Size(170, 143)
        '
        'SaveImageToolStripMenuItem
        '
        Me.SaveImageToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.ImageSave
        Me.SaveImageToolStripMenuItem.Name = "SaveImageToolStripMenuItem"
        Me.SaveImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveImageToolStripMenuItem.Text = "Save Image"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'CopyImageToolStripMenuItem
        '
        Me.CopyImageToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.ImageCopy
        Me.CopyImageToolStripMenuItem.Name = "CopyImageToolStripMenuItem"
        Me.CopyImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CopyImageToolStripMenuItem.Text = "Copy Image"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(166, 6)
        '
        'RefreshImageToolStripMenuItem
        '
        Me.RefreshImageToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Refresh
        Me.RefreshImageToolStripMenuItem.Name = "RefreshImageToolStripMenuItem"
        Me.RefreshImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RefreshImageToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(166, 6)
        '
        'PreviewImageToolStripMenuItem
        '
        Me.PreviewImageToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Magnifier
        Me.PreviewImageToolStripMenuItem.Name = "PreviewImageToolStripMenuItem"
        Me.PreviewImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PreviewImageToolStripMenuItem.Text = "Preview Image"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(166, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.DeleteHS
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'btnPublish
        '
        Me.btnPublish.Enabled = False
        Me.btnPublish.Location = New System.Drawing.Point(3, 411)
        Me.btnPublish.Name = "btnPublish"
        Me.btnPublish.Size = New System.Drawing.Size(113, 26)
        Me.btnPublish.TabIndex = 30
        Me.btnPublish.Text = "Publish..."
        '
        'btnDataMapping
        '
        Me.btnDataMapping.Location = New System.Drawing.Point(3, 36)
        Me.btnDataMapping.Name = "btnDataMapping"
        Me.btnDataMapping.Size = New System.Drawing.Size(34, 30)
        Me.btnDataMapping.TabIndex = 34
        Me.btnDataMapping.Text = "..."
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Properties
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 6)
        '
        'ReportPropertiesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(581, 441)
        Me.Controls.Add(Me.btnDataMapping)
        Me.Controls.Add(Me.btnPublish)
        Me.Controls.Add(Me.btnClearFilter)
        Me.Controls.Add(Me.btnDataFilter)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.chkEnablePreview)
        Me.Controls.Add(Me.btnImageProperties)
        Me.Controls.Add(Me.btnRDL)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "ReportPropertiesForm"
        Me.Text = "Report Properties"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.ImagePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDesigner As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Properties As System.Windows.Forms.PropertyGrid
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ImagePreview As System.Windows.Forms.PictureBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ImageProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnImageProperties As System.Windows.Forms.Button
    Friend WithEvents btnClearFilter As System.Windows.Forms.Button
    Friend WithEvents btnDataFilter As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents chkEnablePreview As System.Windows.Forms.CheckBox
    Friend WithEvents btnRDL As System.Windows.Forms.Button
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents ImageContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviewImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnPublish As System.Windows.Forms.Button
    Friend WithEvents btnDataMapping As System.Windows.Forms.Button
    Private WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
