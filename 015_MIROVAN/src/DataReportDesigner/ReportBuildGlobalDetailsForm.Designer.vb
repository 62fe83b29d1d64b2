Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportBuildGlobalDetailsForm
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

        Public WithEvents cmdOK As System.Windows.Forms.Button
        Public WithEvents cmdCancel As System.Windows.Forms.Button
        Public WithEvents lblReportItem As System.Windows.Forms.Label
        Public WithEvents lblGUID As System.Windows.Forms.Label
        Public WithEvents lblDetails As System.Windows.Forms.Label
        Public WithEvents lblNumber As System.Windows.Forms.Label
        Public WithEvents lblName As System.Windows.Forms.Label
        Public WithEvents _Line1_15 As Microsoft.VisualBasic.PowerPacks.LineShape
        Public WithEvents _Line1_14 As Microsoft.VisualBasic.PowerPacks.LineShape
        Public ToolTip1 As System.Windows.Forms.ToolTip
        Public WithEvents lblLog As System.Windows.Forms.Label

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Public WithEvents txtReportItem As System.Windows.Forms.TextBox
        Public WithEvents txtGUID As System.Windows.Forms.TextBox
        Public WithEvents cmdCopy As System.Windows.Forms.Button
        Public WithEvents cmdDown As System.Windows.Forms.Button
        Public WithEvents cmdUp As System.Windows.Forms.Button
        Public WithEvents txtNumber As System.Windows.Forms.TextBox
        Public WithEvents txtName As System.Windows.Forms.TextBox
        Public WithEvents picIcon As System.Windows.Forms.PictureBox
    Public WithEvents _tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
