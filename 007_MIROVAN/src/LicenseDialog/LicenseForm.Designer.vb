Namespace LicenseDialog
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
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
        Me.picHorBanner = New System.Windows.Forms.Panel()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.txtCopyright = New System.Windows.Forms.TextBox()
        Me.lblAssembly = New System.Windows.Forms.Label()
        Me.txtAssembly = New System.Windows.Forms.TextBox()
        Me.lblProductID = New System.Windows.Forms.Label()
        Me.txtProductID = New System.Windows.Forms.TextBox()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.txtLicenseType = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblLicenseInfo = New System.Windows.Forms.Label()
        Me.lsvLicense = New System.Windows.Forms.ListView()
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.lblDisclaimer = New System.Windows.Forms.Label()
        Me.cmdSysInfo = New System.Windows.Forms.Button()
        Me.cmdLicense = New System.Windows.Forms.Button()
        Me.cmdSendLicense = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.picHorBanner.SuspendLayout()
        Me.SuspendLayout()
        '
        'picHorBanner
        '
        Me.picHorBanner.BackColor = System.Drawing.SystemColors.Window
        Me.picHorBanner.Controls.Add(Me.lblProduct)
        Me.picHorBanner.Controls.Add(Me.picLogo)
        Me.picHorBanner.Dock = System.Windows.Forms.DockStyle.Top
        Me.picHorBanner.Height = 50
        Me.picHorBanner.Name = "picHorBanner"
        Me.lblProduct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProduct.Font = New System.Drawing.Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Width = 50
        '
        'txtTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(12, 63)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(110, 20)
        Me.lblTitle.Text = "Title:"
        Me.txtTitle.Location = New System.Drawing.Point(130, 60)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(378, 20)
        '
        'txtVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 89)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(110, 20)
        Me.lblVersion.Text = "Version:"
        Me.txtVersion.Location = New System.Drawing.Point(130, 86)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(378, 20)
        '
        'txtCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(12, 115)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(110, 20)
        Me.lblCopyright.Text = "Copyright:"
        Me.txtCopyright.Location = New System.Drawing.Point(130, 112)
        Me.txtCopyright.Name = "txtCopyright"
        Me.txtCopyright.ReadOnly = True
        Me.txtCopyright.Size = New System.Drawing.Size(378, 20)
        '
        'txtAssembly
        '
        Me.lblAssembly.Location = New System.Drawing.Point(12, 141)
        Me.lblAssembly.Name = "lblAssembly"
        Me.lblAssembly.Size = New System.Drawing.Size(110, 20)
        Me.lblAssembly.Text = "Assembly:"
        Me.txtAssembly.Location = New System.Drawing.Point(130, 138)
        Me.txtAssembly.Name = "txtAssembly"
        Me.txtAssembly.ReadOnly = True
        Me.txtAssembly.Size = New System.Drawing.Size(378, 20)
        '
        'txtProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(12, 167)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(110, 20)
        Me.lblProductID.Text = "Product ID:"
        Me.txtProductID.Location = New System.Drawing.Point(130, 164)
        Me.txtProductID.Name = "txtProductID"
        Me.txtProductID.ReadOnly = True
        Me.txtProductID.Size = New System.Drawing.Size(378, 20)
        '
        'txtLicenseType
        '
        Me.lblLicenseType.Location = New System.Drawing.Point(12, 193)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(110, 20)
        Me.lblLicenseType.Text = "Licence Type:"
        Me.txtLicenseType.Location = New System.Drawing.Point(130, 190)
        Me.txtLicenseType.Name = "txtLicenseType"
        Me.txtLicenseType.ReadOnly = True
        Me.txtLicenseType.Size = New System.Drawing.Size(378, 20)
        '
        'txtDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 219)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(110, 20)
        Me.lblDescription.Text = "Description:"
        Me.txtDescription.Location = New System.Drawing.Point(130, 216)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(378, 40)
        '
        'lsvLicense
        '
        Me.lblLicenseInfo.Location = New System.Drawing.Point(12, 262)
        Me.lblLicenseInfo.Name = "lblLicenseInfo"
        Me.lblLicenseInfo.Size = New System.Drawing.Size(496, 20)
        Me.lblLicenseInfo.Text = "Licence Information:"
        Me.columnHeader1.Text = "Property"
        Me.columnHeader1.Width = 150
        Me.columnHeader2.Text = "Value"
        Me.columnHeader2.Width = 320
        Me.lsvLicense.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader1, Me.columnHeader2})
        Me.lsvLicense.FullRowSelect = True
        Me.lsvLicense.Location = New System.Drawing.Point(12, 284)
        Me.lsvLicense.Name = "lsvLicense"
        Me.lsvLicense.Size = New System.Drawing.Size(496, 100)
        Me.lsvLicense.View = System.Windows.Forms.View.Details
        Me.lblDisclaimer.Location = New System.Drawing.Point(12, 390)
        Me.lblDisclaimer.Name = "lblDisclaimer"
        Me.lblDisclaimer.Size = New System.Drawing.Size(496, 32)
        Me.lblDisclaimer.Text = "Warning: this program is protected by copyright law and international treaties."
        Me.cmdSysInfo.Location = New System.Drawing.Point(12, 428)
        Me.cmdSysInfo.Name = "cmdSysInfo"
        Me.cmdSysInfo.Size = New System.Drawing.Size(112, 25)
        Me.cmdSysInfo.Text = "&System Info..."
        Me.cmdLicense.Location = New System.Drawing.Point(140, 428)
        Me.cmdLicense.Name = "cmdLicense"
        Me.cmdLicense.Size = New System.Drawing.Size(112, 25)
        Me.cmdLicense.Text = "&Licence..."
        Me.cmdSendLicense.Location = New System.Drawing.Point(268, 428)
        Me.cmdSendLicense.Name = "cmdSendLicense"
        Me.cmdSendLicense.Size = New System.Drawing.Size(112, 25)
        Me.cmdSendLicense.Text = "&Request Licence..."
        Me.cmdOK.Location = New System.Drawing.Point(396, 428)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(112, 25)
        Me.cmdOK.Text = "OK"
        '
        'LicenseForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(520, 465)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.txtCopyright)
        Me.Controls.Add(Me.lblAssembly)
        Me.Controls.Add(Me.txtAssembly)
        Me.Controls.Add(Me.lblProductID)
        Me.Controls.Add(Me.txtProductID)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.txtLicenseType)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblLicenseInfo)
        Me.Controls.Add(Me.lsvLicense)
        Me.Controls.Add(Me.lblDisclaimer)
        Me.Controls.Add(Me.cmdSysInfo)
        Me.Controls.Add(Me.cmdLicense)
        Me.Controls.Add(Me.cmdSendLicense)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.picHorBanner)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseForm"
        Me.ShowInTaskbar = False
        Me.Text = "About"
        Me.picHorBanner.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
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
