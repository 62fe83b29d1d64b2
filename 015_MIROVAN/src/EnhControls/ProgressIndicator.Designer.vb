Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressIndicator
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
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblProgressCaption As System.Windows.Forms.Label
    Friend WithEvents fraProgress As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblProgressCaption = New System.Windows.Forms.Label
        Me.fraProgress = New System.Windows.Forms.Panel
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.fraProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(160, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(225, 16)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProgressCaption
        '
        Me.lblProgressCaption.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressCaption.Location = New System.Drawing.Point(2, 6)
        Me.lblProgressCaption.Name = "lblProgressCaption"
        Me.lblProgressCaption.Size = New System.Drawing.Size(95, 19)
        Me.lblProgressCaption.TabIndex = 3
        Me.lblProgressCaption.Text = "Desarrollando..."
        '
        'fraProgress
        '
        Me.fraProgress.BackColor = System.Drawing.SystemColors.Control
        Me.fraProgress.Controls.Add(Me.ProgressBar)
        Me.fraProgress.Controls.Add(Me.lblMessage)
        Me.fraProgress.Controls.Add(Me.lblProgressCaption)
        Me.fraProgress.Location = New System.Drawing.Point(0, 0)
        Me.fraProgress.Name = "fraProgress"
        Me.fraProgress.Size = New System.Drawing.Size(391, 32)
        Me.fraProgress.TabIndex = 5
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(102, 6)
        Me.ProgressBar.Minimum = 0
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(48, 19)
        Me.ProgressBar.TabIndex = 5
        Me.ProgressBar.Step = 1
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.Value = 50
        '
        'ProgressIndicator
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.fraProgress)
        Me.Name = "ProgressIndicator"
        Me.ToolTip1.SetToolTip(Me, "Lista de opciones a imprimir.")
        Me.Size = New System.Drawing.Size(391, 32)
        Me.fraProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ProgressBar As System.Windows.Forms.ProgressBar

End Class
End Namespace
