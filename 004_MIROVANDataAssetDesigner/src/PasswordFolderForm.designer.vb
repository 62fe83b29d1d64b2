<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.LicenseProvider(GetType(MIROVAN.ControlLicenseProvider))> _
Partial Class PasswordFolderForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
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
        Me._tabDetails_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.imgFolder = New System.Windows.Forms.PictureBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDesription = New System.Windows.Forms.TextBox()
        Me.btnProperties = New System.Windows.Forms.Button()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.tabNotes = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblFolderNotes = New System.Windows.Forms.Label()
        Me.tabDetails.SuspendLayout
        Me._tabDetails_TabPage0.SuspendLayout
        CType(Me.imgFolder,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tabNotes.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me._tabDetails_TabPage0)
        Me.tabDetails.Controls.Add(Me.tabNotes)
        Me.tabDetails.Location = New System.Drawing.Point(2, 5)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(380, 269)
        Me.tabDetails.TabIndex = 0
        '
        '_tabDetails_TabPage0
        '
        Me._tabDetails_TabPage0.BackColor = System.Drawing.Color.AliceBlue
        Me._tabDetails_TabPage0.Controls.Add(Me.lblName)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblDetails)
        Me._tabDetails_TabPage0.Controls.Add(Me.imgFolder)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtName)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdCancel)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblHR)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblDescription)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtDesription)
        Me._tabDetails_TabPage0.Controls.Add(Me.btnProperties)
        Me._tabDetails_TabPage0.Controls.Add(Me.lblReference)
        Me._tabDetails_TabPage0.Controls.Add(Me.txtReference)
        Me._tabDetails_TabPage0.Controls.Add(Me.cmdOK)
        Me._tabDetails_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabDetails_TabPage0.Name = "_tabDetails_TabPage0"
        Me._tabDetails_TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me._tabDetails_TabPage0.Size = New System.Drawing.Size(372, 243)
        Me._tabDetails_TabPage0.TabIndex = 0
        Me._tabDetails_TabPage0.Text = "File"
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Location = New System.Drawing.Point(62, 12)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(185, 19)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'lblDetails
        '
        Me.lblDetails.BackColor = System.Drawing.Color.Transparent
        Me.lblDetails.Location = New System.Drawing.Point(62, 31)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(305, 14)
        Me.lblDetails.TabIndex = 1
        Me.lblDetails.Text = "Password folder"
        '
        'imgFolder
        '
        Me.imgFolder.BackColor = System.Drawing.Color.Transparent
        Me.imgFolder.Image = Global.MIROVAN.DataAssetDesigner.My.Resources.Resources.Document_Category
        Me.imgFolder.Location = New System.Drawing.Point(8, 11)
        Me.imgFolder.Name = "imgFolder"
        Me.imgFolder.Size = New System.Drawing.Size(39, 35)
        Me.imgFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgFolder.TabIndex = 2
        Me.imgFolder.TabStop = false
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(62, 118)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(305, 21)
        Me.txtName.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(246, 135)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'lblHR
        '
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Location = New System.Drawing.Point(15, 56)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(352, 1)
        Me.lblHR.TabIndex = 10
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = true
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Location = New System.Drawing.Point(8, 62)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(111, 13)
        Me.lblDescription.TabIndex = 11
        Me.lblDescription.Text = "Description / Definition"
        '
        'txtDesription
        '
        Me.txtDesription.Location = New System.Drawing.Point(8, 78)
        Me.txtDesription.Multiline = true
        Me.txtDesription.Name = "txtDesription"
        Me.txtDesription.Size = New System.Drawing.Size(359, 36)
        Me.txtDesription.TabIndex = 1
        '
        'btnProperties
        '
        Me.btnProperties.Location = New System.Drawing.Point(8, 135)
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.Size = New System.Drawing.Size(122, 24)
        Me.btnProperties.TabIndex = 9
        Me.btnProperties.Text = "Details"
        Me.btnProperties.UseVisualStyleBackColor = true
        '
        'lblReference
        '
        Me.lblReference.BackColor = System.Drawing.Color.Transparent
        Me.lblReference.Location = New System.Drawing.Point(8, 120)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(49, 14)
        Me.lblReference.TabIndex = 8
        Me.lblReference.Text = "Name"
        '
        'txtReference
        '
        Me.txtReference.Enabled = false
        Me.txtReference.Location = New System.Drawing.Point(8, 164)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = true
        Me.txtReference.Size = New System.Drawing.Size(359, 21)
        Me.txtReference.TabIndex = 12
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(47, 200)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(287, 24)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = true
        '
        'tabNotes
        '
        Me.tabNotes.BackColor = System.Drawing.Color.AliceBlue
        Me.tabNotes.Controls.Add(Me.Label1)
        Me.tabNotes.Controls.Add(Me.txtNotes)
        Me.tabNotes.Controls.Add(Me.btnNotes)
        Me.tabNotes.Controls.Add(Me.PictureBox1)
        Me.tabNotes.Controls.Add(Me.lblFolderNotes)
        Me.tabNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabNotes.Name = "tabNotes"
        Me.tabNotes.Size = New System.Drawing.Size(372, 243)
        Me.tabNotes.TabIndex = 3
        Me.tabNotes.Text = "Notes"
        Me.tabNotes.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 1)
        Me.Label1.TabIndex = 3
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(6, 75)
        Me.txtNotes.Multiline = true
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(362, 42)
        Me.txtNotes.TabIndex = 2
        '
        'btnNotes
        '
        Me.btnNotes.AutoSize = true
        Me.btnNotes.Enabled = false
        Me.btnNotes.Location = New System.Drawing.Point(19, 133)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(330, 28)
        Me.btnNotes.TabIndex = 0
        Me.btnNotes.Text = "Password Folder Notes"
        Me.btnNotes.UseVisualStyleBackColor = true
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 49)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = false
        '
        'lblFolderNotes
        '
        Me.lblFolderNotes.AutoSize = true
        Me.lblFolderNotes.BackColor = System.Drawing.Color.Transparent
        Me.lblFolderNotes.Location = New System.Drawing.Point(62, 11)
        Me.lblFolderNotes.MaximumSize = New System.Drawing.Size(300, 0)
        Me.lblFolderNotes.MinimumSize = New System.Drawing.Size(220, 40)
        Me.lblFolderNotes.Name = "lblFolderNotes"
        Me.lblFolderNotes.Size = New System.Drawing.Size(293, 40)
        Me.lblFolderNotes.TabIndex = 0
        Me.lblFolderNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PasswordFolderForm
        '
        Me.ClientSize = New System.Drawing.Size(390, 277)
        Me.Controls.Add(Me.tabDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "PasswordFolderForm"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password folder"
        Me.tabDetails.ResumeLayout(false)
        Me._tabDetails_TabPage0.ResumeLayout(false)
        Me._tabDetails_TabPage0.PerformLayout
        CType(Me.imgFolder,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabNotes.ResumeLayout(false)
        Me.tabNotes.PerformLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Public WithEvents tabDetails As System.Windows.Forms.TabControl
    Public WithEvents _tabDetails_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblDetails As System.Windows.Forms.Label
    Public WithEvents imgFolder As System.Windows.Forms.PictureBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents txtDesription As System.Windows.Forms.TextBox
    Friend WithEvents btnProperties As System.Windows.Forms.Button
    Public WithEvents lblReference As System.Windows.Forms.Label
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents tabNotes As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Public WithEvents btnNotes As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblFolderNotes As System.Windows.Forms.Label
End Class
