<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsertQueryForm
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.mnuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusStripItemCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnInsert = New System.Windows.Forms.ToolStripButton()
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuListView.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(511, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(423, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lsvItems
        '
        Me.lsvItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {})
        Me.lsvItems.ContextMenuStrip = Me.mnuListView
        Me.lsvItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.lsvItems.ItemsSmallImageIndexKey = Nothing
        Me.lsvItems.Location = New System.Drawing.Point(0, 25)
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.Size = New System.Drawing.Size(603, 218)
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.TabIndex = 9
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        '
        'mnuListView
        '
        Me.mnuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertItemToolStripMenuItem, Me.ToolStripSeparator7, Me.FindToolStripMenuItem, Me.ExportListToolStripMenuItem, Me.ToolStripSeparator1, Me.RefreshListContextMenu, Me.ToolStripSeparator31, Me.CancelToolStripMenuItem1})
        Me.mnuListView.Name = "mnuListView"
        Me.mnuListView.Size = New System.Drawing.Size(243, 132)
        '
        'InsertItemToolStripMenuItem
        '
        Me.InsertItemToolStripMenuItem.Name = "InsertItemToolStripMenuItem"
        Me.InsertItemToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.InsertItemToolStripMenuItem.Text = "Insert Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(239, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ExportListToolStripMenuItem
        '
        Me.ExportListToolStripMenuItem.Name = "ExportListToolStripMenuItem"
        Me.ExportListToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExportListToolStripMenuItem.Text = "Export List"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        'RefreshListContextMenu
        '
        Me.RefreshListContextMenu.Name = "RefreshListContextMenu"
        Me.RefreshListContextMenu.Size = New System.Drawing.Size(242, 22)
        Me.RefreshListContextMenu.Text = "Refresh"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(239, 6)
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripItemCount})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 295)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(603, 22)
        Me.StatusStrip.TabIndex = 41
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'StatusStripItemCount
        '
        Me.StatusStripItemCount.Name = "StatusStripItemCount"
        Me.StatusStripItemCount.Size = New System.Drawing.Size(101, 17)
        Me.StatusStripItemCount.Text = "Items: (unknown)"
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrintPreview, Me.PrintToolStripSeparator, Me.RefreshToolStripButton, Me.RefreshToolStripSeparator, Me.btnInsert, Me.InsertToolStripSeparator, Me.PrintToolStripButton, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.CopyToolStripButton, Me.CopyToolStripSeparator, Me.ExitToolStripButton})
        Me._toolStrip.Location = New System.Drawing.Point(0, 0)
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Size = New System.Drawing.Size(603, 25)
        Me._toolStrip.TabIndex = 8
        Me._toolStrip.Text = "ToolStrip1"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrintPreview.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.IpamPt128
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(23, 22)
        Me.btnPrintPreview.Text = "Print Preview (Alt+V)"
        Me.btnPrintPreview.ToolTipText = "Print Preview (Alt+V)"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.RefreshHS
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.RefreshToolStripButton.Text = "Refresh"
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        Me.RefreshToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnInsert
        '
        Me.btnInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInsert.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.AddHS
        Me.btnInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(23, 22)
        Me.btnInsert.Text = "Insert Item (Ctrl+I)"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        Me.InsertToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.PrintHS
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print (Ctrl+P)"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.FindHS
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.FindToolStripButton.Text = "&Find"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.FindToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.CopyToClipboardHS
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        '
        'CopyToolStripSeparator
        '
        Me.CopyToolStripSeparator.Name = "CopyToolStripSeparator"
        Me.CopyToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExitToolStripButton.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.CancelHS
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Text = "Exit (Alt+X)"
        Me.ExitToolStripButton.ToolTipText = "Exit (Alt+X)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'InsertQueryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(603, 317)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InsertQueryForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Required Queries Attributes"
        Me.mnuListView.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lsvItems As EnhControls.EnhListView
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripItemCount As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents btnInsert As System.Windows.Forms.ToolStripButton
    Private WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents mnuListView As System.Windows.Forms.ContextMenuStrip
    Private WithEvents InsertItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
