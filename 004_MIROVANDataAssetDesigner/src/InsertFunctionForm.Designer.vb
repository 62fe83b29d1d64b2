<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsertFunctionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InsertFunctionForm))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me._toolStrip = New System.Windows.Forms.ToolStrip
        Me.btnInsert = New System.Windows.Forms.ToolStripButton
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView
        Me.mnuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.RefreshListContextMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.StatusStripItemCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetailsItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnDetails = New System.Windows.Forms.ToolStripButton
        Me._toolStrip.SuspendLayout()
        Me.mnuListView.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(416, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(40, 24)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "&No"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(336, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(32, 24)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "&OK"
        '
        '_toolStrip
        '
        Me._toolStrip.AccessibleName = "Standard"
        Me._toolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._toolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInsert, Me.InsertToolStripSeparator, Me.PrintToolStripButton, Me.btnPrintPreview, Me.PrintToolStripSeparator, Me.CopyToolStripButton, Me.RefreshToolStripSeparator, Me.RefreshToolStripButton, Me.CopyToolStripSeparator, Me.ExitToolStripButton, Me.btnDetails})
        Me._toolStrip.Location = New System.Drawing.Point(0, 0)
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me._toolStrip.Size = New System.Drawing.Size(459, 31)
        Me._toolStrip.TabIndex = 23
        Me._toolStrip.Text = "Standard"
        '
        'btnInsert
        '
        Me.btnInsert.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Printing.Images.Insertformfield32
        Me.btnInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(28, 28)
        Me.btnInsert.Text = "&Insert"
        Me.btnInsert.ToolTipText = "Insert Function"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        Me.InsertToolStripSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(28, 28)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Printing.Images.PrintPreview32
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(28, 28)
        Me.btnPrintPreview.Text = "Pre&view"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Printing.Images.Copy16
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(12, 20)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        Me.RefreshToolStripSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Printing.Images.Refresh32
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(28, 28)
        Me.RefreshToolStripButton.Text = "Re&fresh"
        '
        'CopyToolStripSeparator
        '
        Me.CopyToolStripSeparator.Name = "CopyToolStripSeparator"
        Me.CopyToolStripSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(28, 28)
        Me.ExitToolStripButton.Text = "E&xit"
        '
        'lsvItems
        '
        Me.lsvItems.ContextMenuStrip = Me.mnuListView
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.Location = New System.Drawing.Point(0, 32)
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(457, 224)
        Me.lsvItems.TabIndex = 27
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        Me.lsvItems.View = System.Windows.Forms.View.List
        '
        'mnuListView
        '
        Me.mnuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertItemToolStripMenuItem, Me.ToolStripSeparator7, Me.RefreshListContextMenu, Me.ToolStripSeparator31, Me.CancelToolStripMenuItem1, Me.ExportListToolStripMenuItem, Me.ToolStripSeparator1, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.ToolStripSeparator2, Me.FindToolStripMenuItem, Me.DetailsItemToolStripMenuItem})
        Me.mnuListView.Name = "mnuListView"
        Me.mnuListView.Size = New System.Drawing.Size(162, 220)
        '
        'InsertItemToolStripMenuItem
        '
        Me.InsertItemToolStripMenuItem.Name = "InsertItemToolStripMenuItem"
        Me.InsertItemToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.InsertItemToolStripMenuItem.Text = "Insert Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(158, 6)
        '
        'RefreshListContextMenu
        '
        Me.RefreshListContextMenu.Enabled = False
        Me.RefreshListContextMenu.Name = "RefreshListContextMenu"
        Me.RefreshListContextMenu.Size = New System.Drawing.Size(161, 22)
        Me.RefreshListContextMenu.Text = "Refresh List"
        Me.RefreshListContextMenu.ToolTipText = "Refresh List"
        Me.RefreshListContextMenu.Visible = False
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(158, 6)
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'ExportListToolStripMenuItem
        '
        Me.ExportListToolStripMenuItem.Enabled = False
        Me.ExportListToolStripMenuItem.Name = "ExportListToolStripMenuItem"
        Me.ExportListToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ExportListToolStripMenuItem.Text = "Export List"
        Me.ExportListToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripItemCount})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 294)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(459, 22)
        Me.StatusStrip.TabIndex = 29
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StatusStripItemCount
        '
        Me.StatusStripItemCount.Name = "StatusStripItemCount"
        Me.StatusStripItemCount.Size = New System.Drawing.Size(13, 17)
        Me.StatusStripItemCount.Text = "0"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Size = New System.Drawing.Size(161, 22)
        Me.FindToolStripButton.Text = "Find..."
        Me.FindToolStripButton.Visible = False
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.FindToolStripSeparator.Size = New System.Drawing.Size(158, 6)
        Me.FindToolStripSeparator.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.FindToolStripMenuItem.Text = "Find..."
        '
        'DetailsItemToolStripMenuItem
        '
        Me.DetailsItemToolStripMenuItem.Name = "DetailsItemToolStripMenuItem"
        Me.DetailsItemToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.DetailsItemToolStripMenuItem.Text = "Details..."
        Me.DetailsItemToolStripMenuItem.Visible = False
        '
        'btnDetails
        '
        Me.btnDetails.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Printing.Images.String
        Me.btnDetails.ImageTransparentColor = System.Drawing.Color.White
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(28, 28)
        Me.btnDetails.ToolTipText = "Details"
        '
        'InsertFunctionForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(459, 316)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "InsertFunctionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Functions"
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.mnuListView.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents btnInsert As System.Windows.Forms.ToolStripButton
    Private WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents CopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Private WithEvents mnuListView As System.Windows.Forms.ContextMenuStrip
    Private WithEvents InsertItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripItemCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DetailsItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btnDetails As System.Windows.Forms.ToolStripButton
End Class
