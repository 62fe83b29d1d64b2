<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedRSS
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
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.tabDetails_TabPage0 = New System.Windows.Forms.TabPage()
        Me.imgFeed = New System.Windows.Forms.PictureBox()
        Me.lblFeedDetails = New System.Windows.Forms.Label()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.chkNoImages = New System.Windows.Forms.CheckBox()
        Me.chkNoChannelInfo = New System.Windows.Forms.CheckBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.btnCSSURI = New System.Windows.Forms.Button()
        Me.btnCSSFile = New System.Windows.Forms.Button()
        Me.lblCSSFile = New System.Windows.Forms.Label()
        Me.txtCSSFile = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFeedOptions = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.tabDetails.SuspendLayout()
        Me.tabDetails_TabPage0.SuspendLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.tabDetails_TabPage0)
        Me.tabDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetails.Location = New System.Drawing.Point(0, 0)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(584, 565)
        Me.tabDetails.TabIndex = 2
        '
        'tabDetails_TabPage0
        '
        Me.tabDetails_TabPage0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tabDetails_TabPage0.Controls.Add(Me.imgFeed)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblFeedDetails)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblURL)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblPassword)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblUserName)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblName)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtURL)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtPassword)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtUser)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtName)
        Me.tabDetails_TabPage0.Controls.Add(Me.cmdOK)
        Me.tabDetails_TabPage0.Controls.Add(Me.cmdCancel)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblHR)
        Me.tabDetails_TabPage0.Controls.Add(Me.chkNoImages)
        Me.tabDetails_TabPage0.Controls.Add(Me.chkNoChannelInfo)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblDescription)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtDescription)
        Me.tabDetails_TabPage0.Controls.Add(Me.btnProperties)
        Me.tabDetails_TabPage0.Controls.Add(Me.btnCSSURI)
        Me.tabDetails_TabPage0.Controls.Add(Me.btnCSSFile)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblCSSFile)
        Me.tabDetails_TabPage0.Controls.Add(Me.txtCSSFile)
        Me.tabDetails_TabPage0.Controls.Add(Me.PictureBox3)
        Me.tabDetails_TabPage0.Controls.Add(Me.Label2)
        Me.tabDetails_TabPage0.Controls.Add(Me.lblFeedOptions)
        Me.tabDetails_TabPage0.Controls.Add(Me.BrowseButton)
        Me.tabDetails_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me.tabDetails_TabPage0.Name = "tabDetails_TabPage0"
        Me.tabDetails_TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDetails_TabPage0.Size = New System.Drawing.Size(576, 539)
        Me.tabDetails_TabPage0.TabIndex = 0
        Me.tabDetails_TabPage0.Text = "Feed Details"
        '
        'imgFeed
        '
        Me.imgFeed.ErrorImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.RSS_16
        Me.imgFeed.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.rss_64
        Me.imgFeed.Location = New System.Drawing.Point(514, 15)
        Me.imgFeed.Name = "imgFeed"
        Me.imgFeed.Size = New System.Drawing.Size(64, 64)
        Me.imgFeed.TabIndex = 28
        Me.imgFeed.TabStop = False
        '
        'lblFeedDetails
        '
        Me.lblFeedDetails.AutoSize = True
        Me.lblFeedDetails.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFeedDetails.Location = New System.Drawing.Point(31, 69)
        Me.lblFeedDetails.Name = "lblFeedDetails"
        Me.lblFeedDetails.Size = New System.Drawing.Size(100, 18)
        Me.lblFeedDetails.TabIndex = 27
        Me.lblFeedDetails.Text = "Feed Details:"
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblURL.Location = New System.Drawing.Point(34, 186)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(127, 18)
        Me.lblURL.TabIndex = 15
        Me.lblURL.Text = "Feed Location:    "
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(34, 151)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(123, 18)
        Me.lblPassword.TabIndex = 14
        Me.lblPassword.Text = "Connection Password:"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(34, 116)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(115, 18)
        Me.lblUserName.TabIndex = 13
        Me.lblUserName.Text = "Connection User:    "
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblName.Location = New System.Drawing.Point(48, 89)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(113, 18)
        Me.lblName.TabIndex = 12
        Me.lblName.Text = "Feed Name:          "
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(167, 183)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(408, 22)
        Me.txtURL.TabIndex = 3
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(167, 148)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(408, 22)
        Me.txtPassword.TabIndex = 2
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(167, 113)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(408, 22)
        Me.txtUser.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(167, 78)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(408, 22)
        Me.txtName.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOK.Location = New System.Drawing.Point(9, 516)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(106, 24)
        Me.cmdOK.TabIndex = 26
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Location = New System.Drawing.Point(121, 516)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(106, 24)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblHR
        '
        Me.lblHR.AutoSize = True
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(27, 514)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(534, 2)
        Me.lblHR.TabIndex = 24
        '
        'chkNoImages
        '
        Me.chkNoImages.AutoSize = True
        Me.chkNoImages.Location = New System.Drawing.Point(49, 320)
        Me.chkNoImages.Name = "chkNoImages"
        Me.chkNoImages.Size = New System.Drawing.Size(90, 18)
        Me.chkNoImages.TabIndex = 4
        Me.chkNoImages.Text = "No Images"
        Me.chkNoImages.UseVisualStyleBackColor = True
        '
        'chkNoChannelInfo
        '
        Me.chkNoChannelInfo.AutoSize = True
        Me.chkNoChannelInfo.Location = New System.Drawing.Point(49, 297)
        Me.chkNoChannelInfo.Name = "chkNoChannelInfo"
        Me.chkNoChannelInfo.Size = New System.Drawing.Size(135, 18)
        Me.chkNoChannelInfo.TabIndex = 4
        Me.chkNoChannelInfo.Text = "No Channel Details"
        Me.chkNoChannelInfo.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescription.Location = New System.Drawing.Point(31, 212)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(524, 2)
        Me.lblDescription.TabIndex = 1
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(34, 227)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(541, 64)
        Me.txtDescription.TabIndex = 3
        '
        'btnProperties
        '
        Me.btnProperties.Location = New System.Drawing.Point(41, 349)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(115, 23)
        Me.btnProperties.TabIndex = 20
        Me.btnProperties.Text = "Properties"
        Me.btnProperties.UseVisualStyleBackColor = True
        '
        'btnCSSURI
        '
        Me.btnCSSURI.Location = New System.Drawing.Point(537, 489)
        Me.btnCSSURI.Name = "btnCSSURI"
        Me.btnCSSURI.Size = New System.Drawing.Size(26, 23)
        Me.btnCSSURI.TabIndex = 10
        Me.btnCSSURI.Text = "..."
        Me.btnCSSURI.UseVisualStyleBackColor = True
        '
        'btnCSSFile
        '
        Me.btnCSSFile.Enabled = False
        Me.btnCSSFile.Location = New System.Drawing.Point(508, 489)
        Me.btnCSSFile.Name = "btnCSSFile"
        Me.btnCSSFile.Size = New System.Drawing.Size(26, 23)
        Me.btnCSSFile.TabIndex = 11
        Me.btnCSSFile.Text = "..."
        Me.btnCSSFile.UseVisualStyleBackColor = True
        '
        'lblCSSFile
        '
        Me.lblCSSFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCSSFile.Location = New System.Drawing.Point(27, 471)
        Me.lblCSSFile.Name = "lblCSSFile"
        Me.lblCSSFile.Size = New System.Drawing.Size(524, 2)
        Me.lblCSSFile.TabIndex = 1
        '
        'txtCSSFile
        '
        Me.txtCSSFile.BackColor = System.Drawing.Color.White
        Me.txtCSSFile.Location = New System.Drawing.Point(34, 490)
        Me.txtCSSFile.Name = "txtCSSFile"
        Me.txtCSSFile.Size = New System.Drawing.Size(468, 22)
        Me.txtCSSFile.TabIndex = 9
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.blank_16
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.blank_16
        Me.PictureBox3.Location = New System.Drawing.Point(12, 123)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 321)
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Add Feed Wizard"
        Me.Label2.UseMnemonic = False
        '
        'lblFeedOptions
        '
        Me.lblFeedOptions.AutoSize = True
        Me.lblFeedOptions.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFeedOptions.Location = New System.Drawing.Point(31, 273)
        Me.lblFeedOptions.Name = "lblFeedOptions"
        Me.lblFeedOptions.Size = New System.Drawing.Size(104, 18)
        Me.lblFeedOptions.TabIndex = 2
        Me.lblFeedOptions.Text = "Feed Options:"
        '
        'BrowseButton
        '
        Me.BrowseButton.Enabled = False
        Me.BrowseButton.Location = New System.Drawing.Point(508, 489)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(26, 23)
        Me.BrowseButton.TabIndex = 11
        Me.BrowseButton.Text = "..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'frmFeedRSS
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(584, 565)
        Me.Controls.Add(Me.tabDetails)
        Me.Name = "frmFeedRSS"
        Me.ShowIcon = False
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails_TabPage0.ResumeLayout(False)
        Me.tabDetails_TabPage0.PerformLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents imgFeed As System.Windows.Forms.PictureBox
    Public WithEvents lblFeedDetails As System.Windows.Forms.Label
    Public WithEvents lblURL As System.Windows.Forms.Label
    Public WithEvents lblPassword As System.Windows.Forms.Label
    Public WithEvents lblUserName As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtURL As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtUser As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents chkNoImages As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoChannelInfo As System.Windows.Forms.CheckBox
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents btnCSSURI As System.Windows.Forms.Button
    Public WithEvents btnCSSFile As System.Windows.Forms.Button
    Public WithEvents lblCSSFile As System.Windows.Forms.Label
    Public WithEvents txtCSSFile As System.Windows.Forms.TextBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFeedOptions As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button

End Class
