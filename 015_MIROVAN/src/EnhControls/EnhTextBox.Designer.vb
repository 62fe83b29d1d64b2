Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnhTextBox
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
    Friend WithEvents cmdButton As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdButton = New System.Windows.Forms.Button()
        Me.txtTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'cmdButton
        '
        Me.cmdButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdButton.Location = New System.Drawing.Point(76, 0)
        Me.cmdButton.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdButton.Name = "cmdButton"
        Me.cmdButton.Size = New System.Drawing.Size(24, 17)
        Me.cmdButton.TabIndex = 1
        Me.cmdButton.TabStop = False
        Me.cmdButton.Visible = False
        '
        'txtTextBox
        '
        Me.txtTextBox.Location = New System.Drawing.Point(0, 0)
        Me.txtTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTextBox.Name = "txtTextBox"
        Me.txtTextBox.Size = New System.Drawing.Size(100, 20)
        Me.txtTextBox.TabIndex = 2
        '
        'EnhTextBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.txtTextBox)
        Me.Controls.Add(Me.cmdButton)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "EnhTextBox"
        Me.Size = New System.Drawing.Size(100, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
