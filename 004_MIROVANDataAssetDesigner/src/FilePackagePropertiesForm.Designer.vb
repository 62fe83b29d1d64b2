<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilePackagePropertiesForm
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
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.tabDetails_TabPage0 = New System.Windows.Forms.TabPage()
        Me.imgIcon = New System.Windows.Forms.PictureBox()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblExtension = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtExtension = New System.Windows.Forms.TextBox()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.chkReadOnly = New System.Windows.Forms.CheckBox()
        Me.chkHidden = New System.Windows.Forms.CheckBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.lblCreated = New System.Windows.Forms.Label()
        Me.txtCreated = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFileAttributes = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAccessed = New System.Windows.Forms.Label()
        Me.txtAccessed = New System.Windows.Forms.TextBox()
        Me.lblModified = New System.Windows.Forms.Label()
        Me.txtModified = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPackageAttributes = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkIncluded = New System.Windows.Forms.CheckBox()
        Me.chkEncrypted = New System.Windows.Forms.CheckBox()
        Me.tabDetails.SuspendLayout()
        Me.tabDetails_TabPage0.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgIcon
        '
        Me.imgIcon.Location = New System.Drawing.Point(12, 12)
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Size = New System.Drawing.Size(32, 32)
        Me.imgIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(340, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'lblDetails
        '
        Me.lblDetails.Location = New System.Drawing.Point(56, 20)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(270, 16)
        Me.lblDetails.Text = "File package item"
        '
        'lblHR
        '
        Me.lblHR.Location = New System.Drawing.Point(12, 52)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(360, 2)
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 67)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(84, 16)
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(100, 64)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(272, 20)
        Me.txtName.ReadOnly = True
        '
        'lblExtension
        '
        Me.lblExtension.Location = New System.Drawing.Point(12, 93)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Size = New System.Drawing.Size(84, 16)
        Me.lblExtension.Text = "Extension:"
        '
        'txtExtension
        '
        Me.txtExtension.Location = New System.Drawing.Point(100, 90)
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(272, 20)
        Me.txtExtension.ReadOnly = True
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(12, 119)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(84, 16)
        Me.lblType.Text = "Type:"
        '
        'txtType
        '
        Me.txtType.Location = New System.Drawing.Point(100, 116)
        Me.txtType.Name = "txtType"
        Me.txtType.Size = New System.Drawing.Size(272, 20)
        Me.txtType.ReadOnly = True
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(12, 145)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(84, 16)
        Me.lblLocation.Text = "Location:"
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(100, 142)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(272, 20)
        Me.txtLocation.ReadOnly = True
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(12, 171)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(84, 16)
        Me.lblSize.Text = "Size:"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(100, 168)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(272, 20)
        Me.txtSize.ReadOnly = True
        '
        'lblCreated
        '
        Me.lblCreated.Location = New System.Drawing.Point(12, 197)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(84, 16)
        Me.lblCreated.Text = "Created:"
        '
        'txtCreated
        '
        Me.txtCreated.Location = New System.Drawing.Point(100, 194)
        Me.txtCreated.Name = "txtCreated"
        Me.txtCreated.Size = New System.Drawing.Size(272, 20)
        Me.txtCreated.ReadOnly = True
        '
        'lblModified
        '
        Me.lblModified.Location = New System.Drawing.Point(12, 223)
        Me.lblModified.Name = "lblModified"
        Me.lblModified.Size = New System.Drawing.Size(84, 16)
        Me.lblModified.Text = "Modified:"
        '
        'txtModified
        '
        Me.txtModified.Location = New System.Drawing.Point(100, 220)
        Me.txtModified.Name = "txtModified"
        Me.txtModified.Size = New System.Drawing.Size(272, 20)
        Me.txtModified.ReadOnly = True
        '
        'lblAccessed
        '
        Me.lblAccessed.Location = New System.Drawing.Point(12, 249)
        Me.lblAccessed.Name = "lblAccessed"
        Me.lblAccessed.Size = New System.Drawing.Size(84, 16)
        Me.lblAccessed.Text = "Accessed:"
        '
        'txtAccessed
        '
        Me.txtAccessed.Location = New System.Drawing.Point(100, 246)
        Me.txtAccessed.Name = "txtAccessed"
        Me.txtAccessed.Size = New System.Drawing.Size(272, 20)
        Me.txtAccessed.ReadOnly = True
        '
        'lblFileAttributes
        '
        Me.lblFileAttributes.Location = New System.Drawing.Point(12, 276)
        Me.lblFileAttributes.Name = "lblFileAttributes"
        Me.lblFileAttributes.Size = New System.Drawing.Size(120, 16)
        Me.lblFileAttributes.Text = "File attributes:"
        '
        'chkReadOnly
        '
        Me.chkReadOnly.Location = New System.Drawing.Point(140, 272)
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.chkReadOnly.Size = New System.Drawing.Size(100, 20)
        Me.chkReadOnly.Text = "Read only"
        Me.chkReadOnly.Enabled = False
        '
        'chkHidden
        '
        Me.chkHidden.Location = New System.Drawing.Point(250, 272)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(100, 20)
        Me.chkHidden.Text = "Hidden"
        Me.chkHidden.Enabled = False
        '
        'lblPackageAttributes
        '
        Me.lblPackageAttributes.Location = New System.Drawing.Point(12, 304)
        Me.lblPackageAttributes.Name = "lblPackageAttributes"
        Me.lblPackageAttributes.Size = New System.Drawing.Size(120, 16)
        Me.lblPackageAttributes.Text = "Package attributes:"
        '
        'chkIncluded
        '
        Me.chkIncluded.Location = New System.Drawing.Point(140, 300)
        Me.chkIncluded.Name = "chkIncluded"
        Me.chkIncluded.Size = New System.Drawing.Size(100, 20)
        Me.chkIncluded.Text = "Included"
        Me.chkIncluded.ThreeState = True
        '
        'chkEncrypted
        '
        Me.chkEncrypted.Location = New System.Drawing.Point(250, 300)
        Me.chkEncrypted.Name = "chkEncrypted"
        Me.chkEncrypted.Size = New System.Drawing.Size(100, 20)
        Me.chkEncrypted.Text = "Encrypted"
        Me.chkEncrypted.ThreeState = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox3.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 0)
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 0)
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 0)
        Me.Label3.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 0)
        Me.Label5.Visible = False
        '
        'tabDetails_TabPage0
        '
        Me.tabDetails_TabPage0.Controls.AddRange(New System.Windows.Forms.Control() {Me.imgIcon, Me.lblDetails, Me.lblLocation, Me.lblExtension, Me.lblSize, Me.lblName, Me.txtLocation, Me.txtExtension, Me.txtSize, Me.txtName, Me.lblHR, Me.chkReadOnly, Me.chkHidden, Me.lblType, Me.txtType, Me.lblCreated, Me.txtCreated, Me.PictureBox3, Me.Label2, Me.lblFileAttributes, Me.Label1, Me.lblAccessed, Me.txtAccessed, Me.lblModified, Me.txtModified, Me.Label3, Me.lblPackageAttributes, Me.PictureBox1, Me.Label5, Me.chkIncluded, Me.chkEncrypted})
        Me.tabDetails_TabPage0.Name = "tabDetails_TabPage0"
        Me.tabDetails_TabPage0.Text = "General"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.tabDetails_TabPage0)
        Me.tabDetails.Location = New System.Drawing.Point(8, 8)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(396, 360)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(248, 376)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(329, 376)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'FilePackagePropertiesForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(412, 410)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilePackagePropertiesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Properties"
        Me.tabDetails_TabPage0.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents imgIcon As System.Windows.Forms.PictureBox
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents lblExtension As System.Windows.Forms.Label
    Public WithEvents lblSize As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtLocation As System.Windows.Forms.TextBox
    Public WithEvents txtExtension As System.Windows.Forms.TextBox
    Public WithEvents txtSize As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents txtType As System.Windows.Forms.TextBox
    Public WithEvents lblCreated As System.Windows.Forms.Label
    Public WithEvents txtCreated As System.Windows.Forms.TextBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFileAttributes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblAccessed As System.Windows.Forms.Label
    Public WithEvents txtAccessed As System.Windows.Forms.TextBox
    Public WithEvents lblModified As System.Windows.Forms.Label
    Public WithEvents txtModified As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblPackageAttributes As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents chkEncrypted As System.Windows.Forms.CheckBox
End Class
