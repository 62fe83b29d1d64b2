<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodePanel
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
        Me.BarText = New System.Windows.Forms.Label()
        Me.BarCode = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'BarText
        '
        Me.BarText.BackColor = System.Drawing.Color.Transparent
        Me.BarText.Location = New System.Drawing.Point(0, 137)
        Me.BarText.Name = "BarText"
        Me.BarText.Size = New System.Drawing.Size(150, 13)
        Me.BarText.TabIndex = 1
        '
        'BarCode
        '
        Me.BarCode.Location = New System.Drawing.Point(0, 0)
        Me.BarCode.Name = "BarCode"
        Me.BarCode.Size = New System.Drawing.Size(150, 137)
        Me.BarCode.TabIndex = 2
        '
        'BarcodePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BarCode)
        Me.Controls.Add(Me.BarText)
        Me.Name = "BarcodePanel"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarText As System.Windows.Forms.Label
    Friend WithEvents BarCode As System.Windows.Forms.Panel

End Class
