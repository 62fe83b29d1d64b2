<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoSlider
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents cmdUp As PressButton
    Friend WithEvents cmdDown As PressButton
    Friend WithEvents Slider As HorSlider
    Public ToolTip1 As System.Windows.Forms.ToolTip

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoSlider))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdUp = New PressButton()
        Me.cmdDown = New PressButton()
        Me.Slider = New HorSlider()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1000
        '
        'cmdUp
        '
        Me.cmdUp.ActiveImageID = 0
        Me.cmdUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUp.CausesValidation = False
        Me.cmdUp.Click = 0
        Me.cmdUp.DisabledImageID = 0
        Me.cmdUp.Font = New System.Drawing.Font("Arial", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUp.ForeColor = System.Drawing.Color.Navy
        Me.cmdUp.ImageID = CType(resources.GetObject("cmdUp.ImageID"), Short)
        Me.cmdUp.InnerColor = System.Drawing.SystemColors.Control
        Me.cmdUp.Key = -1
        Me.cmdUp.Location = New System.Drawing.Point(7, 3)
        Me.cmdUp.MouseOverImageID = 0
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.ShadowColor = System.Drawing.SystemColors.Control
        Me.cmdUp.ShowEnabledItemAsLocked = True
        Me.cmdUp.Size = New System.Drawing.Size(17, 15)
        Me.cmdUp.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdUp, "Click to increase the value")
        Me.cmdUp.UpTextColor = System.Drawing.Color.Navy
        Me.cmdUp.Value = CType(-1, Short)
        '
        'cmdDown
        '
        Me.cmdDown.ActiveImageID = 0
        Me.cmdDown.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDown.CausesValidation = False
        Me.cmdDown.Click = 0
        Me.cmdDown.DisabledImageID = 0
        Me.cmdDown.Font = New System.Drawing.Font("Arial", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDown.ForeColor = System.Drawing.Color.Navy
        Me.cmdDown.ImageID = CType(resources.GetObject("cmdDown.ImageID"), Short)
        Me.cmdDown.InnerColor = System.Drawing.SystemColors.Control
        Me.cmdDown.Key = -1
        Me.cmdDown.Location = New System.Drawing.Point(7, 20)
        Me.cmdDown.MouseOverImageID = 0
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.ShadowColor = System.Drawing.SystemColors.Control
        Me.cmdDown.ShowEnabledItemAsLocked = True
        Me.cmdDown.Size = New System.Drawing.Size(17, 16)
        Me.cmdDown.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdDown, "Click to decrease the value")
        Me.cmdDown.UpTextColor = System.Drawing.Color.Navy
        Me.cmdDown.Value = CType(-1, Short)
        '
        'Slider
        '
        Me.Slider.BackColor = System.Drawing.Color.Transparent
        Me.Slider.CausesValidation = False
        Me.Slider.Enabled = False
        Me.Slider.Location = New System.Drawing.Point(33, 5)
        Me.Slider.Margin = New System.Windows.Forms.Padding(2)
        Me.Slider.Name = "Slider"
        Me.Slider.Size = New System.Drawing.Size(176, 26)
        Me.Slider.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.Slider, "Use the mouse to drag the slider")
        '
        'AutoSlider
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.Controls.Add(Me.Slider)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Name = "AutoSlider"
        Me.Size = New System.Drawing.Size(211, 36)
        Me.ResumeLayout(False)

    End Sub

End Class
