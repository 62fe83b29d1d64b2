<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.LicenseProviderAttribute(GetType(My.Licenses))> Partial Class InsertContentForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InsertContentForm))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Content = New System.Windows.Forms.RichTextBox()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TextCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(90, 90)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 21)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Bỏ &Qua"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(192, 90)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(82, 21)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        '
        'Content
        '
        Me.Content.ContextMenuStrip = Me.TextContextMenuStrip
        Me.Content.DetectUrls = False
        Me.Content.Location = New System.Drawing.Point(6, 6)
        Me.Content.Name = "Content"
        Me.Content.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.Content.ShortcutsEnabled = False
        Me.Content.Size = New System.Drawing.Size(267, 79)
        Me.Content.TabIndex = 1
        Me.Content.Text = ""
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.UndoToolStripSeparator, Me.TextCutToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator16, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator17, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.ToolStripSeparator22, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        Me.TextContextMenuStrip.Size = New System.Drawing.Size(108, 264)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Undo
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Redo_widget
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'UndoToolStripSeparator
        '
        Me.UndoToolStripSeparator.Name = "UndoToolStripSeparator"
        Me.UndoToolStripSeparator.Size = New System.Drawing.Size(104, 6)
        '
        'TextCutToolStripMenuItem
        '
        Me.TextCutToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Cut
        Me.TextCutToolStripMenuItem.Name = "TextCutToolStripMenuItem"
        Me.TextCutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.TextCutToolStripMenuItem.Text = "Cut"
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Copy
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.TextCopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Paste
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Delete
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(104, 6)
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Select_All
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.TextSelectToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(104, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Find
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Replace
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(104, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Image = Global.MIROVAN.ContentEditor.My.Resources.Resources.Stop
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'InsertContentForm
        '
        Me.AccessibleName = "ContentFormProperty"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 115)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Content)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "InsertContentForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents Content As System.Windows.Forms.RichTextBox
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
