<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Button
    Inherits System.Windows.Forms.UserControl

    'Control UserControl1 overrides dispose so it can clean up the
    '  component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '''Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents imgEnabled As System.Windows.Forms.PictureBox
    Friend WithEvents imgLocked As System.Windows.Forms.PictureBox
    Friend WithEvents imgDisabled As System.Windows.Forms.PictureBox
    Friend WithEvents img As System.Windows.Forms.PictureBox
    Public ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Button))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgEnabled = New System.Windows.Forms.PictureBox()
        Me.imgLocked = New System.Windows.Forms.PictureBox()
        Me.imgDisabled = New System.Windows.Forms.PictureBox()
        Me.img = New System.Windows.Forms.PictureBox()
        CType(Me.imgEnabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1000
        '
        'imgEnabled
        '
        Me.imgEnabled.ContextMenu = Nothing
        Me.imgEnabled.Image = CType(resources.GetObject("imgEnabled.Image"), System.Drawing.Image)
        Me.imgEnabled.Location = New System.Drawing.Point(108, 28)
        Me.imgEnabled.Name = "imgEnabled"
        Me.imgEnabled.Size = New System.Drawing.Size(56, 72)
        Me.imgEnabled.TabIndex = 2
        Me.imgEnabled.TabStop = False
        Me.imgEnabled.Visible = False
        '
        'imgLocked
        '
        Me.imgLocked.ContextMenu = Nothing
        Me.imgLocked.Image = CType(resources.GetObject("imgLocked.Image"), System.Drawing.Image)
        Me.imgLocked.Location = New System.Drawing.Point(36, 108)
        Me.imgLocked.Name = "imgLocked"
        Me.imgLocked.Size = New System.Drawing.Size(56, 72)
        Me.imgLocked.TabIndex = 3
        Me.imgLocked.TabStop = False
        Me.imgLocked.Visible = False
        '
        'imgDisabled
        '
        Me.imgDisabled.ContextMenu = Nothing
        Me.imgDisabled.Image = CType(resources.GetObject("imgDisabled.Image"), System.Drawing.Image)
        Me.imgDisabled.Location = New System.Drawing.Point(108, 108)
        Me.imgDisabled.Name = "imgDisabled"
        Me.imgDisabled.Size = New System.Drawing.Size(56, 72)
        Me.imgDisabled.TabIndex = 4
        Me.imgDisabled.TabStop = False
        Me.imgDisabled.Visible = False
        '
        'img
        '
        Me.img.ContextMenu = Nothing
        Me.img.Image = CType(resources.GetObject("img.Image"), System.Drawing.Image)
        Me.img.Location = New System.Drawing.Point(36, 28)
        Me.img.Name = "img"
        Me.img.Size = New System.Drawing.Size(56, 72)
        Me.img.TabIndex = 0
        Me.img.TabStop = False
        Me.img.Visible = False
        '
        'PictureButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.Controls.Add(Me.imgDisabled)
        Me.Controls.Add(Me.imgLocked)
        Me.Controls.Add(Me.imgEnabled)
        Me.Controls.Add(Me.img)
        Me.Name = "PictureButton"
        Me.Size = New System.Drawing.Size(56, 36)
        CType(Me.imgEnabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
