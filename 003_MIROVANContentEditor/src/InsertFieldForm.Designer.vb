<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsertFieldForm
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

    'Required by the Windows form designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows form designer
    'It can be modified using the Windows form designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsvItems = New MIROVAN.EnhControls.EnhListView()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnInsert = New System.Windows.Forms.ToolStripButton()
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusStripItemCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._toolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.mnuListView.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(247, 206)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(166, 206)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        '
        'lsvItems
        '
        Me.lsvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvItems.AutoArrange = False
        Me.lsvItems.FullRowSelect = True
        Me.lsvItems.HideSelection = False
        Me.lsvItems.Location = New System.Drawing.Point(0, 28)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.ShowItemToolTips = True
        Me.lsvItems.Size = New System.Drawing.Size(328, 175)
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsvItems.TabIndex = 9
        Me.lsvItems.UseCompatibleStateImageBehavior = False
        Me.lsvItems.View = System.Windows.Forms.View.Details
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        '_toolStrip
        '
        Me._toolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInsert, Me.InsertToolStripSeparator, Me.RefreshToolStripButton, Me.RefreshToolStripSeparator, Me.PrintToolStripButton, Me.btnPrintPreview, Me.PrintToolStripSeparator, Me.CopyToolStripButton, Me.CopyToolStripSeparator, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.ExitToolStripButton})
        Me._toolStrip.Location = New System.Drawing.Point(0, 0)
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Size = New System.Drawing.Size(328, 25)
        Me._toolStrip.TabIndex = 15
        Me._toolStrip.Text = "Standard"
        '
        'btnInsert
        '
        Me.btnInsert.Enabled = False
        Me.btnInsert.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.InsertItem16x16
        Me.btnInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnInsert.Size = New System.Drawing.Size(63, 22)
        Me.btnInsert.Text = " Insert "
        Me.btnInsert.ToolTipText = "Insert Item"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        Me.InsertToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Image = My.Resources.Resources.RefreshNewsItem16x16
        Me.RefreshToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshToolStripButton.Size = New System.Drawing.Size(79, 22)
        Me.RefreshToolStripButton.Text = "  Refresh "
        Me.RefreshToolStripButton.ToolTipText = "Refresh List"
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        Me.RefreshToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Image = My.Resources.Resources.Print16x16
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrintToolStripButton.Size = New System.Drawing.Size(58, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Image = My.Resources.Resources.Preview16x16
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrintPreview.Size = New System.Drawing.Size(101, 22)
        Me.btnPrintPreview.Text = "Print Preview"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        Me.PrintToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Enabled = False
        Me.CopyToolStripButton.Image = My.Resources.Resources.Copy16x16
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripButton.ShowShortcutKeys = False
        Me.CopyToolStripButton.Size = New System.Drawing.Size(72, 22)
        Me.CopyToolStripButton.Text = "Copy"
        Me.CopyToolStripButton.ToolTipText = "Copy List"
        '
        'CopyToolStripSeparator
        '
        Me.CopyToolStripSeparator.Name = "CopyToolStripSeparator"
        Me.CopyToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Enabled = False
        Me.FindToolStripButton.Image = My.Resources.Resources.Find16x16
        Me.FindToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripButton.ShowShortcutKeys = False
        Me.FindToolStripButton.Size = New System.Drawing.Size(60, 22)
        Me.FindToolStripButton.Text = "Find"
        Me.FindToolStripButton.ToolTipText = "Find Item"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        Me.FindToolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Image = My.Resources.Resources.Cancel16x16
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitToolStripButton.Size = New System.Drawing.Size(62, 22)
        Me.ExitToolStripButton.Text = "Cancel"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripItemCount})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 233)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(328, 22)
        Me.StatusStrip.TabIndex = 16
        Me.StatusStrip.Text = "StatusStrip"
        '
        'StatusStripItemCount
        '
        Me.StatusStripItemCount.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
        Me.StatusStripItemCount.Name = "StatusStripItemCount"
        Me.StatusStripItemCount.Size = New System.Drawing.Size(13, 14)
        Me.StatusStripItemCount.Text = "0"
        Me.StatusStripItemCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuListView
        '
        Me.mnuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertItemToolStripMenuItem, Me.ToolStripSeparator7, Me.ExportListToolStripMenuItem, Me.ToolStripSeparator1, Me.RefreshListContextMenu, Me.ToolStripSeparator31, Me.CancelToolStripMenuItem1, Me.ToolStripSeparator2, Me.FindToolStripMenuItem})
        Me.mnuListView.Name = "mnuListView"
        Me.mnuListView.Size = New System.Drawing.Size(200, 170)
        '
        'InsertItemToolStripMenuItem
        '
        Me.InsertItemToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.InsertItem16x16
        Me.InsertItemToolStripMenuItem.Name = "InsertItemToolStripMenuItem"
        Me.InsertItemToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.InsertItemToolStripMenuItem.Text = "&Insert Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(196, 6)
        '
        'ExportListToolStripMenuItem
        '
        Me.ExportListToolStripMenuItem.Enabled = False
        Me.ExportListToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Copy16x16
        Me.ExportListToolStripMenuItem.Name = "ExportListToolStripMenuItem"
        Me.ExportListToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ExportListToolStripMenuItem.Text = "Export List"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(196, 6)
        '
        'RefreshListContextMenu
        '
        Me.RefreshListContextMenu.Image = My.Resources.Resources.RefreshNewsItem16x16
        Me.RefreshListContextMenu.Name = "RefreshListContextMenu"
        Me.RefreshListContextMenu.Size = New System.Drawing.Size(199, 22)
        Me.RefreshListContextMenu.Text = "&Reload"
        Me.RefreshListContextMenu.ToolTipText = "Reload News List"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(196, 6)
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.CancelNewsItem16x16
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Size = New System.Drawing.Size(199, 22)
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Enabled = False
        Me.FindToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Find16x16
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'InsertFieldForm
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 255)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lsvItems)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.MaximizeBox = False
        Me.Name = "InsertFieldForm"
        Me.ShowIcon = False
        Me.TopMost = True
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.mnuListView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lsvItems As MIROVAN.EnhControls.EnhListView
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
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
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripItemCount As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents mnuListView As System.Windows.Forms.ContextMenuStrip
    Private WithEvents InsertItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
