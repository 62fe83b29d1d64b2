Imports MIROVAN.UtilityLibrary

Namespace DataAssetDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTMLReportBase
    Inherits MIROVAN.EnhControls.ControlClassBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso IsDesignMode() = False Then
                Me.BrowserCtl.Dispose()
            End If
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
        Me.BrowserCtl = New System.Windows.Forms.WebBrowser()
        Me.lblEmpty = New System.Windows.Forms.Label()
        Me.lblLoading = New System.Windows.Forms.Button()
        Me.TextBoxCtl = New HTMLReportTextBox()
        Me.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BrowserCtl
        '
        Me.BrowserCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowserCtl.Location = New System.Drawing.Point(0, 0)
        Me.BrowserCtl.MinimumSize = New System.Drawing.Size(20, 20)
        Me.BrowserCtl.Name = "BrowserCtl"
        Me.BrowserCtl.Size = New System.Drawing.Size(298, 150)
        Me.BrowserCtl.TabIndex = 1
        '
        'lblEmpty
        '
        Me.lblEmpty.AutoSize = True
        Me.lblEmpty.Location = New System.Drawing.Point(0, 0)
        Me.lblEmpty.Name = "lblEmpty"
        Me.lblEmpty.Size = New System.Drawing.Size(60, 13)
        Me.lblEmpty.TabIndex = 2
        Me.lblEmpty.Text = "Empty Result"
        '
        'lblLoading
        '
        Me.lblLoading.Image = Global.MIROVAN.My.Resources.Resources.Read
        Me.lblLoading.Location = New System.Drawing.Point(0, 0)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(50, 30)
        Me.lblLoading.TabIndex = 3
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCtl
        '
        Me.TextBoxCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCtl.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxCtl.Name = "TextBoxCtl"
        Me.TextBoxCtl.ReadOnly = True
        Me.TextBoxCtl.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.TextBoxCtl.ShortcutsEnabled = False
        Me.TextBoxCtl.Size = New System.Drawing.Size(298, 150)
        Me.TextBoxCtl.TabIndex = 4
        Me.TextBoxCtl.Text = ""
        '
        'PageSetupDialog
        '
        Me.PageSetupDialog.PrinterSettings = Me.PrintDocument.PrinterSettings
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextSaveToolStripMenuItem, Me.ToolStripSeparator5, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator17, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator18, Me.CancelToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator16})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        Me.TextContextMenuStrip.Size = New System.Drawing.Size(218, 148)
        '
        'TextSaveToolStripMenuItem
        '
        Me.TextSaveToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.FileSave
        Me.TextSaveToolStripMenuItem.Name = "TextSaveToolStripMenuItem"
        Me.TextSaveToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.TextSaveToolStripMenuItem.Text = "Save Report..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(214, 6)
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.TextSelectToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(214, 6)
        '
        'TextPrintToolStripMenuItem
        '
        Me.TextPrintToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.Print
        Me.TextPrintToolStripMenuItem.Name = "TextPrintToolStripMenuItem"
        Me.TextPrintToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.TextPrintToolStripMenuItem.Text = "Print Report..."
        '
        'TextPreviewToolStripMenuItem
        '
        Me.TextPreviewToolStripMenuItem.Image = Global.MIROVAN.My.Resources.Resources.PrintPreview
        Me.TextPreviewToolStripMenuItem.Name = "TextPreviewToolStripMenuItem"
        Me.TextPreviewToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.TextPreviewToolStripMenuItem.Text = "Print &Preview..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(214, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel..."
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.TextCopyToolStripMenuItem.Text = "Email Report"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(214, 6)
        '
        'Reports
        '
        Me.Controls.Add(Me.TextBoxCtl)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.lblEmpty)
        Me.Controls.Add(Me.BrowserCtl)
        Me.Name = "Reports"
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BrowserCtl As System.Windows.Forms.WebBrowser
    Friend WithEvents lblEmpty As System.Windows.Forms.Label
    Protected WithEvents lblLoading As System.Windows.Forms.Button
    Friend WithEvents TextBoxCtl As HTMLReportTextBox
    Friend WithEvents PrintPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
