Namespace LicenseDialog
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    'Required by the Visual Basic Form Designer
    Private components As Object
    Public WithEvents cmdLicense As System.Windows.Forms.Button
    Public WithEvents cmdSendLicense As System.Windows.Forms.Button
    Public WithEvents txtLicenseType As System.Windows.Forms.TextBox
    Public WithEvents picVerBanner As System.Windows.Forms.PictureBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdSysInfo As System.Windows.Forms.Button
    Public WithEvents lblDisclaimer As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtAssembly As System.Windows.Forms.TextBox
    Public WithEvents lblAssembly As System.Windows.Forms.Label
    Public WithEvents picHorBanner As System.Windows.Forms.Panel
    Public WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents txtCopyright As System.Windows.Forms.TextBox
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents txtProductID As System.Windows.Forms.TextBox
    Private WithEvents lsvLicense As System.Windows.Forms.ListView
    Private WithEvents columnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents lblLicenseInfo As System.Windows.Forms.Label
    Friend WithEvents picMIROVAN As System.Windows.Forms.PictureBox
    Public WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
End Class
End Namespace
