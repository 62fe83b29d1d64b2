Imports MIROVAN
Namespace Global.Startup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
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

    Public WithEvents tmrUnload As System.Timers.Timer
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblOrganization As System.Windows.Forms.Label
    Public WithEvents lblUser As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrUnload = New System.Timers.Timer()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblOrganization = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.tmrFade = New System.Timers.Timer()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.picSplash = New System.Windows.Forms.PictureBox()
        Me.picMIROVAN = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblCopyright = New System.Windows.Forms.Label()
        CType(Me.picSplash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMIROVAN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrUnload
        '
        Me.tmrUnload.Interval = 1300
        Me.tmrUnload.SynchronizingObject = Me
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblVersion.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblVersion.Location = New System.Drawing.Point(288, 154)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(296, 21)
        Me.lblVersion.TabIndex = 22
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrganization
        '
        Me.lblOrganization.BackColor = System.Drawing.Color.Transparent
        Me.lblOrganization.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblOrganization.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblOrganization.Location = New System.Drawing.Point(451, 189)
        Me.lblOrganization.Name = "lblOrganization"
        Me.lblOrganization.Size = New System.Drawing.Size(234, 36)
        Me.lblOrganization.TabIndex = 21
        Me.lblOrganization.Visible = False
        '
        'lblUser
        '
        Me.lblUser.BackColor = System.Drawing.Color.Transparent
        Me.lblUser.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblUser.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblUser.Location = New System.Drawing.Point(451, 154)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(234, 35)
        Me.lblUser.TabIndex = 20
        Me.lblUser.Visible = False
        '
        'tmrFade
        '
        Me.tmrFade.Interval = 120
        Me.tmrFade.SynchronizingObject = Me
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.Font = New System.Drawing.Font("Calibri", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblProductName.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblProductName.Location = New System.Drawing.Point(288, 121)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(296, 31)
        Me.lblProductName.TabIndex = 27
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picSplash
        '
        Me.picSplash.BackColor = System.Drawing.Color.Transparent
        Me.picSplash.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSplash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSplash.Location = New System.Drawing.Point(-3, 10)
        Me.picSplash.Name = "picSplash"
        Me.picSplash.Size = New System.Drawing.Size(595, 281)
        Me.picSplash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picSplash.TabIndex = 30
        Me.picSplash.TabStop = False
        '
        'picMIROVAN
        '
        Me.picMIROVAN.BackColor = System.Drawing.Color.Transparent
        Me.picMIROVAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMIROVAN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMIROVAN.Location = New System.Drawing.Point(-85, 260)
        Me.picMIROVAN.Name = "picMIROVAN"
        Me.picMIROVAN.Size = New System.Drawing.Size(300, 40)
        Me.picMIROVAN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMIROVAN.TabIndex = 29
        Me.picMIROVAN.TabStop = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picLogo.Location = New System.Drawing.Point(304, 20)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(286, 59)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 31
        Me.picLogo.TabStop = False
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblCopyright.Location = New System.Drawing.Point(230, 260)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(354, 40)
        Me.lblCopyright.TabIndex = 32
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(592, 298)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picMIROVAN)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblOrganization)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.picSplash)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "frmSplashScreen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picSplash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMIROVAN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrFade As System.Timers.Timer
    Friend WithEvents lblProductName As Label
    Friend WithEvents picSplash As PictureBox
    Friend WithEvents picMIROVAN As PictureBox
    Friend WithEvents picLogo As PictureBox
    Public WithEvents lblCopyright As Label
End Class
End Namespace
