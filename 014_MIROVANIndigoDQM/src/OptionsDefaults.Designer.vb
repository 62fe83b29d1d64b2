<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDefaults
    Inherits OptionsBase

    Friend WithEvents Label41 As System.Windows.Forms.Label

    'Component overrides dispose to clean up the component list.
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
        Me.lblDefaults = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.imgClock = New System.Windows.Forms.PictureBox
        Me.lblFontName = New System.Windows.Forms.Label
        Me.cmbDefaultFont = New System.Windows.Forms.ComboBox
        Me.lblDataType = New System.Windows.Forms.Label
        Me.DataSourceTypeCombo = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDefaults
        '
        Me.lblDefaults.AutoSize = True
        Me.lblDefaults.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDefaults.Location = New System.Drawing.Point(24, 126)
        Me.lblDefaults.Margin = New System.Windows.Forms.Padding(4, 1, 4, 0)
        Me.lblDefaults.Name = "lblDefaults"
        Me.lblDefaults.Size = New System.Drawing.Size(103, 25)
        Me.lblDefaults.TabIndex = 76
        Me.lblDefaults.Text = "Defaults"
        Me.lblDefaults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Regular)
        Me.Label41.Location = New System.Drawing.Point(88, 41)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(203, 41)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "Options - General"
        '
        'imgClock
        '
        Me.imgClock.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.gear_48x48
        Me.imgClock.InitialImage = Nothing
        Me.imgClock.Location = New System.Drawing.Point(29, 23)
        Me.imgClock.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.imgClock.Name = "imgClock"
        Me.imgClock.Size = New System.Drawing.Size(48, 48)
        Me.imgClock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgClock.TabIndex = 63
        Me.imgClock.TabStop = False
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(29, 158)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(134, 20)
        Me.lblFontName.TabIndex = 79
        Me.lblFontName.Text = "Font new Surfaces:"
        '
        'cmbDefaultFont
        '
        Me.cmbDefaultFont.FormattingEnabled = True
        Me.cmbDefaultFont.Location = New System.Drawing.Point(30, 178)
        Me.cmbDefaultFont.Name = "cmbDefaultFont"
        Me.cmbDefaultFont.Size = New System.Drawing.Size(164, 28)
        Me.cmbDefaultFont.TabIndex = 80
        '
        'lblDataType
        '
        Me.lblDataType.AutoSize = True
        Me.lblDataType.Location = New System.Drawing.Point(22, 215)
        Me.lblDataType.Name = "lblDataType"
        Me.lblDataType.Size = New System.Drawing.Size(204, 20)
        Me.lblDataType.TabIndex = 81
        Me.lblDataType.Text = "Default Data Storage Model:"
        '
        'DataSourceTypeCombo
        '
        Me.DataSourceTypeCombo.FormattingEnabled = True
        Me.DataSourceTypeCombo.Location = New System.Drawing.Point(29, 235)
        Me.DataSourceTypeCombo.Name = "DataSourceTypeCombo"
        Me.DataSourceTypeCombo.Size = New System.Drawing.Size(254, 28)
        Me.DataSourceTypeCombo.TabIndex = 82
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.MIROVAN.IndigoDQM.My.Resources.ImageResourcesOptions.MultiLanguage_256x256
        Me.PictureBox1.Location = New System.Drawing.Point(324, 170)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(350, 350)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 83
        Me.PictureBox1.TabStop = False
        '
        'OptionsDefaults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataSourceTypeCombo)
        Me.Controls.Add(Me.lblDataType)
        Me.Controls.Add(Me.cmbDefaultFont)
        Me.Controls.Add(Me.lblFontName)
        Me.Controls.Add(Me.lblDefaults)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.imgClock)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "OptionsDefaults"
        Me.Size = New System.Drawing.Size(706, 700)
        CType(Me.imgClock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblDefaults As System.Windows.Forms.Label
    Public WithEvents imgClock As System.Windows.Forms.PictureBox
    Private WithEvents lblFontName As System.Windows.Forms.Label
    Public WithEvents cmbDefaultFont As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataType As System.Windows.Forms.Label
    Friend WithEvents DataSourceTypeCombo As System.Windows.Forms.ComboBox
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
