<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsEncryption
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.lblEncryptionDetails = New System.Windows.Forms.Label
        Me.lblDataEncryption = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.imgEncryption = New System.Windows.Forms.PictureBox
        Me.imgWarning = New System.Windows.Forms.PictureBox
        Me.lblEncryptionInformation = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.OptionsDataEncryption1 = New MIROVAN.DataEncryptTool.OptionsDataEncryption
        CType(Me.imgEncryption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEncryptionDetails
        '
        Me.lblEncryptionDetails.AutoSize = True
        Me.lblEncryptionDetails.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblEncryptionDetails.Location = New System.Drawing.Point(28, 122)
        Me.lblEncryptionDetails.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.lblEncryptionDetails.Name = "lblEncryptionDetails"
        Me.lblEncryptionDetails.Size = New System.Drawing.Size(186, 25)
        Me.lblEncryptionDetails.TabIndex = 80
        Me.lblEncryptionDetails.Text = "Encryption Settings"
        Me.lblEncryptionDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataEncryption
        '
        Me.lblDataEncryption.AutoSize = True
        Me.lblDataEncryption.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.lblDataEncryption.Location = New System.Drawing.Point(80, 34)
        Me.lblDataEncryption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDataEncryption.Name = "lblDataEncryption"
        Me.lblDataEncryption.Size = New System.Drawing.Size(206, 41)
        Me.lblDataEncryption.TabIndex = 78
        Me.lblDataEncryption.Text = "Options - Security"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(79, 34)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(206, 41)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "Options - Security"
        '
        'imgEncryption
        '
        Me.imgEncryption.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.key_96x96
        Me.imgEncryption.InitialImage = Nothing
        Me.imgEncryption.Location = New System.Drawing.Point(22, 16)
        Me.imgEncryption.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imgEncryption.Name = "imgEncryption"
        Me.imgEncryption.Size = New System.Drawing.Size(52, 52)
        Me.imgEncryption.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgEncryption.TabIndex = 77
        Me.imgEncryption.TabStop = False
        '
        'imgWarning
        '
        Me.imgWarning.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.timer24
        Me.imgWarning.InitialImage = Nothing
        Me.imgWarning.Location = New System.Drawing.Point(29, 157)
        Me.imgWarning.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imgWarning.Name = "imgWarning"
        Me.imgWarning.Size = New System.Drawing.Size(30, 25)
        Me.imgWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgWarning.TabIndex = 82
        Me.imgWarning.TabStop = False
        '
        'lblEncryptionInformation
        '
        Me.lblEncryptionInformation.Location = New System.Drawing.Point(29, 63)
        Me.lblEncryptionInformation.Name = "lblEncryptionInformation"
        Me.lblEncryptionInformation.Size = New System.Drawing.Size(506, 42)
        Me.lblEncryptionInformation.TabIndex = 83
        Me.lblEncryptionInformation.Text = "MIROVAN provides the ability to encrypt your proprietary data model to a number of se" & _
            "lectable security options. Please choose the encryption level from the list below" & _
            "."
        Me.lblEncryptionInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Location = New System.Drawing.Point(61, 161)
        Me.lblWarning.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(489, 20)
        Me.lblWarning.TabIndex = 81
        Me.lblWarning.Text = "Please note that if you choose lower encryption settings, the security of your dat" & _
            "a and model  become compromised."
        '
        'OptionsDataEncryption1
        '
        Me.OptionsDataEncryption1.Location = New System.Drawing.Point(29, 183)
        Me.OptionsDataEncryption1.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.OptionsDataEncryption1.Name = "OptionsDataEncryption1"
        Me.OptionsDataEncryption1.Size = New System.Drawing.Size(450, 511)
        Me.OptionsDataEncryption1.TabIndex = 0
        '
        'OptionsEncryption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblEncryptionInformation)
        Me.Controls.Add(Me.imgWarning)
        Me.Controls.Add(Me.lblEncryptionDetails)
        Me.Controls.Add(Me.lblDataEncryption)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.imgEncryption)
        Me.Controls.Add(Me.OptionsDataEncryption1)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "OptionsEncryption"
        Me.Size = New System.Drawing.Size(706, 739)
        CType(Me.imgEncryption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEncryptionDetails As System.Windows.Forms.Label
    Public WithEvents lblDataEncryption As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents imgEncryption As System.Windows.Forms.PictureBox
    Public WithEvents imgWarning As System.Windows.Forms.PictureBox
    Public WithEvents lblEncryptionInformation As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Public WithEvents OptionsDataEncryption1 As MIROVAN.DataEncryptTool.OptionsDataEncryption

End Class
