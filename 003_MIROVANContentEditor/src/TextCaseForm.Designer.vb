Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextCaseForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.optUpperCase = New System.Windows.Forms.RadioButton()
        Me.optLowerCase = New System.Windows.Forms.RadioButton()
        Me.optProperCase = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(181, 127)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(90, 127)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "&OK"
        '
        'optUpperCase
        '
        Me.optUpperCase.Location = New System.Drawing.Point(90, 52)
        Me.optUpperCase.Name = "optUpperCase"
        Me.optUpperCase.Size = New System.Drawing.Size(104, 24)
        Me.optUpperCase.TabIndex = 0
        Me.optUpperCase.Text = "UPPERCASE"
        '
        'optLowerCase
        '
        Me.optLowerCase.Location = New System.Drawing.Point(90, 76)
        Me.optLowerCase.Name = "optLowerCase"
        Me.optLowerCase.Size = New System.Drawing.Size(104, 24)
        Me.optLowerCase.TabIndex = 1
        Me.optLowerCase.Text = "lowercase"
        '
        'optProperCase
        '
        Me.optProperCase.Location = New System.Drawing.Point(90, 100)
        Me.optProperCase.Name = "optProperCase"
        Me.optProperCase.Size = New System.Drawing.Size(104, 24)
        Me.optProperCase.TabIndex = 5
        Me.optProperCase.Text = "Proper Case"
        '
        'TextCaseForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(322, 166)
        Me.Controls.Add(Me.optProperCase)
        Me.Controls.Add(Me.optLowerCase)
        Me.Controls.Add(Me.optUpperCase)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TextCaseForm"
        Me.Text = "Change Text Case"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents optUpperCase As System.Windows.Forms.RadioButton
    Friend WithEvents optLowerCase As System.Windows.Forms.RadioButton
    Friend WithEvents optProperCase As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
