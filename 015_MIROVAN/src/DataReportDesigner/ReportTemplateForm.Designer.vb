Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportTemplateForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            If e AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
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
    End Sub
    Public WithEvents tabMain As System.Windows.Forms.TabControl
    Public WithEvents tabDetails As System.Windows.Forms.TabPage
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblReportNotes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Friend WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Friend WithEvents FolderSelect1 As MIROVAN.DataReportDesigner.ReportFolderList
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents btnAddFolder As System.Windows.Forms.Button
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optShared As System.Windows.Forms.RadioButton
    Friend WithEvents optEmbedded As System.Windows.Forms.RadioButton
    Public WithEvents lblReportSource As System.Windows.Forms.Label
    Friend WithEvents btnReportText As System.Windows.Forms.Button
    Public WithEvents btnURI As System.Windows.Forms.Button
    Public WithEvents btnFile As System.Windows.Forms.Button
    Public WithEvents lblReportFile As System.Windows.Forms.Label
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnReadRDL As System.Windows.Forms.Button
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox

End Class
End Namespace
