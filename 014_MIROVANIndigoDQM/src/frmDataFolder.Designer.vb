<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFolder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataFolder))
        Me.tabDataFolder = New System.Windows.Forms.TabControl
        Me.tabDetails = New System.Windows.Forms.TabPage
        Me.btnProperties = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.FolderSelect1 = New MIROVAN.DataAssetDesigner.DataFolderList
        Me.lblLocation = New System.Windows.Forms.Label
        Me.txtDesription = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblHR = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.imgFeed = New System.Windows.Forms.PictureBox
        Me.lblDetails = New System.Windows.Forms.Label
        Me.picSecurity = New System.Windows.Forms.PictureBox
        Me.lblDataSource = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblReference = New System.Windows.Forms.Label
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.chkIsHidden = New System.Windows.Forms.CheckBox
        Me.tabNotes = New System.Windows.Forms.TabPage
        Me.btnNotes = New System.Windows.Forms.Button
        Me.txtNotes = New MIROVAN.EnhControls.TextReport
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblFolderNotes = New System.Windows.Forms.Label
        Me.tabDataFolder.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNotes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabDataFolder
        '
        Me.tabDataFolder.Controls.Add(Me.tabDetails)
        Me.tabDataFolder.Controls.Add(Me.tabNotes)
        Me.tabDataFolder.ImageList = New System.Windows.Forms.ImageList
        Me.tabDataFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDataFolder.Location = New System.Drawing.Point(0, 0)
        Me.tabDataFolder.Name = "tabDataFolder"
        Me.tabDataFolder.SelectedIndex = 0
        Me.tabDataFolder.Size = New System.Drawing.Size(309, 362)
        Me.tabDataFolder.TabIndex = 0
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.btnProperties)
        Me.tabDetails.Controls.Add(Me.Label1)
        Me.tabDetails.Controls.Add(Me.FolderSelect1)
        Me.tabDetails.Controls.Add(Me.lblLocation)
        Me.tabDetails.Controls.Add(Me.txtDesription)
        Me.tabDetails.Controls.Add(Me.lblDescription)
        Me.tabDetails.Controls.Add(Me.lblHR)
        Me.tabDetails.Controls.Add(Me.cmdCancel)
        Me.tabDetails.Controls.Add(Me.cmdOK)
        Me.tabDetails.Controls.Add(Me.txtName)
        Me.tabDetails.Controls.Add(Me.imgFeed)
        Me.tabDetails.Controls.Add(Me.lblDetails)
        Me.tabDetails.Controls.Add(Me.picSecurity)
        Me.tabDetails.Controls.Add(Me.lblDataSource)
        Me.tabDetails.Controls.Add(Me.Label8)
        Me.tabDetails.Controls.Add(Me.lblName)
        Me.tabDetails.Controls.Add(Me.lblReference)
        Me.tabDetails.Controls.Add(Me.txtReference)
        Me.tabDetails.Controls.Add(Me.chkIsHidden)
        Me.tabDetails.ImageKey = "Properties.png"
        Me.tabDetails.Location = New System.Drawing.Point(4, 25)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDetails.Size = New System.Drawing.Size(301, 333)
        Me.tabDetails.TabIndex = 0
        Me.tabDetails.Text = "Details"
        Me.tabDetails.UseVisualStyleBackColor = True
        '
        'btnProperties
        '
        Me.btnProperties.Enabled = False
        Me.btnProperties.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_16x16
        Me.btnProperties.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnProperties.Location = New System.Drawing.Point(259, 114)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(24, 22)
        Me.btnProperties.TabIndex = 11
        Me.btnProperties.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProperties.UseVisualStyleBackColor = True
        Me.btnProperties.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Folder Type"
        '
        'FolderSelect1
        '
        Me.FolderSelect1.CancelButton = Me.cmdCancel
        Me.FolderSelect1.ForeColor = System.Drawing.Color.Black
        Me.FolderSelect1.Location = New System.Drawing.Point(21, 39)
        Me.FolderSelect1.Name = "FolderSelect1"
        Me.FolderSelect1.OKButton = Me.cmdOK
        Me.FolderSelect1.PasswordValidationEnabled = False
        Me.FolderSelect1.RootText = "Datasets"
        Me.FolderSelect1.Size = New System.Drawing.Size(276, 297)
        Me.FolderSelect1.TabIndex = 21
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(3, 24)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(59, 13)
        Me.lblLocation.TabIndex = 19
        Me.lblLocation.Text = "Location..."
        '
        'txtDesription
        '
        Me.txtDesription.AcceptsReturn = True
        Me.txtDesription.BackColor = System.Drawing.Color.White
        Me.txtDesription.ForeColor = System.Drawing.Color.Black
        Me.txtDesription.Location = New System.Drawing.Point(67, 142)
        Me.txtDesription.Multiline = True
        Me.txtDesription.Name = "txtDesription"
        Me.txtDesription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDesription.Size = New System.Drawing.Size(223, 170)
        Me.txtDesription.TabIndex = 6
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(3, 143)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(63, 14)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = "Description"
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.LightGray
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(80, 28)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(213, 2)
        Me.lblHR.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(259, 338)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(35, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "C"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(220, 338)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(35, 25)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "O"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.ForeColor = System.Drawing.Color.Black
        Me.txtName.Location = New System.Drawing.Point(67, 112)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(189, 20)
        Me.txtName.TabIndex = 4
        '
        'imgFeed
        '
        Me.imgFeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgFeed.BackgroundImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_48x48
        Me.imgFeed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgFeed.ErrorImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_48x48
        Me.imgFeed.InitialImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_48x48
        Me.imgFeed.Location = New System.Drawing.Point(261, 4)
        Me.imgFeed.Name = "imgFeed"
        Me.imgFeed.Size = New System.Drawing.Size(22, 18)
        Me.imgFeed.TabIndex = 9
        Me.imgFeed.TabStop = False
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetails.Location = New System.Drawing.Point(2, 0)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(235, 19)
        Me.lblDetails.TabIndex = 10
        Me.lblDetails.Text = "Provide a name and a location..."
        '
        'picSecurity
        '
        Me.picSecurity.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Security_Locked_16x16
        Me.picSecurity.Location = New System.Drawing.Point(20, 116)
        Me.picSecurity.Name = "picSecurity"
        Me.picSecurity.Size = New System.Drawing.Size(22, 17)
        Me.picSecurity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSecurity.TabIndex = 24
        Me.picSecurity.TabStop = False
        '
        'lblDataSource
        '
        Me.lblDataSource.AutoSize = True
        Me.lblDataSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataSource.Location = New System.Drawing.Point(3, 6)
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Size = New System.Drawing.Size(61, 14)
        Me.lblDataSource.TabIndex = 20
        Me.lblDataSource.Text = "DataFolder"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 346)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 14)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Data Category"
        Me.Label8.Visible = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(3, 114)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(55, 14)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Csv File"
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(3, 346)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(55, 14)
        Me.lblReference.TabIndex = 21
        Me.lblReference.Text = "Reference"
        Me.lblReference.Visible = False
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtReference.ForeColor = System.Drawing.Color.Black
        Me.txtReference.Location = New System.Drawing.Point(77, 343)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(137, 20)
        Me.txtReference.TabIndex = 22
        Me.txtReference.Visible = False
        '
        'chkIsHidden
        '
        Me.chkIsHidden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsHidden.ForeColor = System.Drawing.Color.Black
        Me.chkIsHidden.Location = New System.Drawing.Point(3, 88)
        Me.chkIsHidden.Name = "chkIsHidden"
        Me.chkIsHidden.Size = New System.Drawing.Size(90, 18)
        Me.chkIsHidden.TabIndex = 23
        Me.chkIsHidden.Text = "Is Hidden?"
        '
        'tabNotes
        '
        Me.tabNotes.Controls.Add(Me.btnNotes)
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Controls.Add(Me.PictureBox1)
        Me.tabNotes.Controls.Add(Me.lblFolderNotes)
        Me.tabNotes.ImageKey = "Notes-Good.png"
        Me.tabNotes.Location = New System.Drawing.Point(4, 25)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNotes.Size = New System.Drawing.Size(301, 333)
        Me.tabNotes.TabIndex = 2
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.UseVisualStyleBackColor = True
        '
        'btnNotes
        '
        Me.btnNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNotes.Image = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_16x16
        Me.btnNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNotes.Location = New System.Drawing.Point(255, 45)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(42, 22)
        Me.btnNotes.TabIndex = 27
        Me.btnNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNotes.UseVisualStyleBackColor = True
        Me.btnNotes.Visible = False
        '
        'txtNotes
        '
        Me.txtNotes.BackColor = System.Drawing.Color.White
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.GutterMarginBackColor = System.Drawing.SystemColors.ControlDark
        Me.txtNotes.LineColor = System.Drawing.Color.Silver
        Me.txtNotes.LineViewerStyle = ICSharpCode.TextEditor.Document.LineViewerStyle.None
        Me.txtNotes.Location = New System.Drawing.Point(3, 72)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Reportable = True
        Me.txtNotes.ReportDataBind = Nothing
        Me.txtNotes.ReportDescription = Nothing
        Me.txtNotes.ReportIsReportable = False
        Me.txtNotes.ReportKey = Nothing
        Me.txtNotes.ReportName = Nothing
        Me.txtNotes.Size = New System.Drawing.Size(295, 258)
        Me.txtNotes.TabIndex = 29
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Notes_48x48
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_48x48
        Me.PictureBox1.InitialImage = Global.MIROVAN.IndigoDQM.My.Resources.Resources.Properties_48x48
        Me.PictureBox1.Location = New System.Drawing.Point(267, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 17)
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'lblFolderNotes
        '
        Me.lblFolderNotes.AutoSize = True
        Me.lblFolderNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolderNotes.Location = New System.Drawing.Point(3, 48)
        Me.lblFolderNotes.Name = "lblFolderNotes"
        Me.lblFolderNotes.Size = New System.Drawing.Size(57, 14)
        Me.lblFolderNotes.TabIndex = 25
        Me.lblFolderNotes.Text = "Notes..."
        '
        'frmDataFolder
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(309, 362)
        Me.Controls.Add(Me.tabDataFolder)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataFolder"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "New Folder"
        Me.tabDataFolder.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.tabDetails.PerformLayout()
        CType(Me.imgFeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNotes.ResumeLayout(False)
        Me.tabNotes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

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
    Public WithEvents txtDesription As System.Windows.Forms.TextBox
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents FolderSelect1 As MIROVAN.DataAssetDesigner.DataFolderList
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtNotes As MIROVAN.EnhControls.TextReport
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblFolderNotes As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents chkIsHidden As System.Windows.Forms.CheckBox
    Public WithEvents picSecurity As System.Windows.Forms.PictureBox
    Public WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
