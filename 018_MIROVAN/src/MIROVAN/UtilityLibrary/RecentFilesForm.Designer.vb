Namespace MIROVAN.UtilityLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RecentFilesForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lsvItems = New System.Windows.Forms.ListView()
        Me.mnuListView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshListContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteItemContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PinTopContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusStripItemCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnRecent = New System.Windows.Forms.ToolStripButton()
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuListView.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(297, 238)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(216, 238)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lsvItems
        '
        Me.lsvItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvItems.ContextMenuStrip = Me.mnuListView
        Me.lsvItems.HideSelection = False
        Me.lsvItems.Location = New System.Drawing.Point(12, 28)
        Me.lsvItems.MultiSelect = False
        Me.lsvItems.Name = "lsvItems"
        Me.lsvItems.ShowItemToolTips = True
        Me.lsvItems.Size = New System.Drawing.Size(360, 204)
        Me.lsvItems.SmallImageList = Me.SmallIcons
        Me.lsvItems.View = System.Windows.Forms.View.List
        '
        'mnuListView
        '
        Me.mnuListView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenItemToolStripMenuItem, Me.ToolStripSeparator7, Me.ExportListToolStripMenuItem, Me.ToolStripSeparator1, Me.RefreshListContextMenu, Me.FindToolStripMenuItem, Me.ToolStripSeparator2, Me.DeleteItemContextMenuItem, Me.PinTopContextMenuItem, Me.ToolStripSeparator3, Me.CancelToolStripMenuItem1})
        Me.mnuListView.Name = "mnuListView"
        '
        'OpenItemToolStripMenuItem
        '
        Me.OpenItemToolStripMenuItem.Name = "OpenItemToolStripMenuItem"
        Me.OpenItemToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ExportListToolStripMenuItem
        '
        Me.ExportListToolStripMenuItem.Name = "ExportListToolStripMenuItem"
        Me.ExportListToolStripMenuItem.Text = "Export List"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'RefreshListContextMenu
        '
        Me.RefreshListContextMenu.Name = "RefreshListContextMenu"
        Me.RefreshListContextMenu.Text = "Refresh"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'DeleteItemContextMenuItem
        '
        Me.DeleteItemContextMenuItem.Name = "DeleteItemContextMenuItem"
        Me.DeleteItemContextMenuItem.Text = "Delete"
        '
        'PinTopContextMenuItem
        '
        Me.PinTopContextMenuItem.Name = "PinTopContextMenuItem"
        Me.PinTopContextMenuItem.Text = "Pin to Top"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'SmallIcons
        '
        Me.SmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripItemCount})
        Me.StatusStrip.Name = "StatusStrip"
        '
        'StatusStripItemCount
        '
        Me.StatusStripItemCount.Name = "StatusStripItemCount"
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRecent, Me.InsertToolStripSeparator, Me.RefreshToolStripButton, Me.RefreshToolStripSeparator, Me.CopyToolStripButton, Me.CopyToolStripSeparator, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.DeleteToolStripButton, Me.ExitToolStripButton})
        Me._toolStrip.Name = "_toolStrip"
        '
        'btnRecent
        '
        Me.btnRecent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRecent.Name = "btnRecent"
        Me.btnRecent.Text = "Recent"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy"
        '
        'CopyToolStripSeparator
        '
        Me.CopyToolStripSeparator.Name = "CopyToolStripSeparator"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        '
        'RecentFilesForm
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 290)
        Me.Controls.Add(Me.lsvItems)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me._toolStrip)
        Me.Name = "RecentFilesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Recent Files"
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
    Friend WithEvents lsvItems As System.Windows.Forms.ListView
    Public WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripItemCount As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents btnRecent As System.Windows.Forms.ToolStripButton
    Private WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents mnuListView As System.Windows.Forms.ContextMenuStrip
    Private WithEvents OpenItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshListContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PinTopContextMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
