Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PressButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents imgMinusDisabled As System.Windows.Forms.PictureBox
    Friend WithEvents imgPlusDisabled As System.Windows.Forms.PictureBox
    Friend WithEvents img As System.Windows.Forms.PictureBox
    Friend WithEvents imgMinusDown As System.Windows.Forms.PictureBox
    Friend WithEvents imgMinusUp As System.Windows.Forms.PictureBox
    Friend WithEvents imgPlusDown As System.Windows.Forms.PictureBox
    Friend WithEvents imgPlusUp As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgMinusDisabled = New System.Windows.Forms.PictureBox
        Me.imgPlusDisabled = New System.Windows.Forms.PictureBox
        Me.img = New System.Windows.Forms.PictureBox
        Me.imgMinusDown = New System.Windows.Forms.PictureBox
        Me.imgMinusUp = New System.Windows.Forms.PictureBox
        Me.imgPlusDown = New System.Windows.Forms.PictureBox
        Me.imgPlusUp = New System.Windows.Forms.PictureBox
        CType(Me.imgMinusDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlusDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMinusDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMinusUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlusDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlusUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgMinusDisabled
        '
        Me.imgMinusDisabled.Location = New System.Drawing.Point(56, 0)
        Me.imgMinusDisabled.Name = "imgMinusDisabled"
        Me.imgMinusDisabled.Size = New System.Drawing.Size(48, 48)
        Me.imgMinusDisabled.TabIndex = 16
        Me.imgMinusDisabled.TabStop = False
        '
        'imgPlusDisabled
        '
        Me.imgPlusDisabled.Location = New System.Drawing.Point(104, 0)
        Me.imgPlusDisabled.Name = "imgPlusDisabled"
        Me.imgPlusDisabled.Size = New System.Drawing.Size(48, 48)
        Me.imgPlusDisabled.TabIndex = 15
        Me.imgPlusDisabled.TabStop = False
        '
        'img
        '
        Me.img.Location = New System.Drawing.Point(0, 0)
        Me.img.Name = "img"
        Me.img.Size = New System.Drawing.Size(48, 48)
        Me.img.TabIndex = 14
        Me.img.TabStop = False
        '
        'imgMinusDown
        '
        Me.imgMinusDown.Location = New System.Drawing.Point(56, 0)
        Me.imgMinusDown.Name = "imgMinusDown"
        Me.imgMinusDown.Size = New System.Drawing.Size(48, 48)
        Me.imgMinusDown.TabIndex = 13
        Me.imgMinusDown.TabStop = False
        '
        'imgMinusUp
        '
        Me.imgMinusUp.Location = New System.Drawing.Point(0, 0)
        Me.imgMinusUp.Name = "imgMinusUp"
        Me.imgMinusUp.Size = New System.Drawing.Size(48, 48)
        Me.imgMinusUp.TabIndex = 12
        Me.imgMinusUp.TabStop = False
        '
        'imgPlusDown
        '
        Me.imgPlusDown.Location = New System.Drawing.Point(104, 0)
        Me.imgPlusDown.Name = "imgPlusDown"
        Me.imgPlusDown.Size = New System.Drawing.Size(48, 48)
        Me.imgPlusDown.TabIndex = 11
        Me.imgPlusDown.TabStop = False
        '
        'imgPlusUp
        '
        Me.imgPlusUp.Location = New System.Drawing.Point(48, 0)
        Me.imgPlusUp.Name = "imgPlusUp"
        Me.imgPlusUp.Size = New System.Drawing.Size(48, 48)
        Me.imgPlusUp.TabIndex = 10
        Me.imgPlusUp.TabStop = False
        '
        'PressButton
        '
        Me.BackgroundImage = Global.MIROVAN.My.Resources.Resources.over
        Me.Controls.Add(Me.imgMinusDisabled)
        Me.Controls.Add(Me.imgPlusDisabled)
        Me.Controls.Add(Me.img)
        Me.Controls.Add(Me.imgMinusDown)
        Me.Controls.Add(Me.imgMinusUp)
        Me.Controls.Add(Me.imgPlusDown)
        Me.Controls.Add(Me.imgPlusUp)
        Me.Name = "PressButton"
        Me.ToolTip1.SetToolTip(Me, "SYMBOL.")
        Me.Size = New System.Drawing.Size(47, 47)
        CType(Me.imgMinusDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlusDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMinusDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMinusUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlusDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlusUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
