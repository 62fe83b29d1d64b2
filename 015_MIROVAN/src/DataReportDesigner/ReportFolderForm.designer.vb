Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportFolderForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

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
    Public WithEvents tabDataFolder As System.Windows.Forms.TabControl
    Public WithEvents tabDetails As System.Windows.Forms.TabPage
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents imgFeed As System.Windows.Forms.PictureBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents FolderSelect1 As ReportFolderList
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblFolderNotes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents txtDesription As System.Windows.Forms.TextBox
End Class
End Namespace
