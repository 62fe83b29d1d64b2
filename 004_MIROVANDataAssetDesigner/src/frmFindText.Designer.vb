<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindText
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_FindNext = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnReplaceAll = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chbMatchCase = New System.Windows.Forms.CheckBox()
        Me.chbMatchWholeWord = New System.Windows.Forms.CheckBox()
        Me.txtReplacewith = New System.Windows.Forms.TextBox()
        Me.cboWord = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.Text = "Find what:"
        Me.Label1.Name = "Label1"
        '
        'btn_FindNext
        '
        Me.btn_FindNext.Location = New System.Drawing.Point(290, 10)
        Me.btn_FindNext.Size = New System.Drawing.Size(90, 24)
        Me.btn_FindNext.Text = "Find Next"
        Me.btn_FindNext.Name = "btn_FindNext"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(290, 100)
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 24)
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.Text = "Replace with:"
        Me.Label2.Name = "Label2"
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Location = New System.Drawing.Point(290, 70)
        Me.btnReplaceAll.Size = New System.Drawing.Size(90, 24)
        Me.btnReplaceAll.Text = "Replace All"
        Me.btnReplaceAll.Name = "btnReplaceAll"
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(290, 40)
        Me.btnReplace.Size = New System.Drawing.Size(90, 24)
        Me.btnReplace.Text = "Replace"
        Me.btnReplace.Name = "btnReplace"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(0, 0)
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        '
        'chbMatchCase
        '
        Me.chbMatchCase.Location = New System.Drawing.Point(12, 72)
        Me.chbMatchCase.Size = New System.Drawing.Size(120, 20)
        Me.chbMatchCase.Text = "Match case"
        Me.chbMatchCase.Name = "chbMatchCase"
        '
        'chbMatchWholeWord
        '
        Me.chbMatchWholeWord.Location = New System.Drawing.Point(12, 94)
        Me.chbMatchWholeWord.Size = New System.Drawing.Size(160, 20)
        Me.chbMatchWholeWord.Text = "Match whole word only"
        Me.chbMatchWholeWord.Name = "chbMatchWholeWord"
        '
        'txtReplacewith
        '
        Me.txtReplacewith.Location = New System.Drawing.Point(96, 40)
        Me.txtReplacewith.Size = New System.Drawing.Size(180, 21)
        Me.txtReplacewith.Name = "txtReplacewith"
        '
        'cboWord
        '
        Me.cboWord.Location = New System.Drawing.Point(96, 12)
        Me.cboWord.Size = New System.Drawing.Size(180, 21)
        Me.cboWord.Name = "cboWord"
        '
        'frmFindText
        '
        Me.ClientSize = New System.Drawing.Size(392, 134)
        Me.Controls.Add(Me.cboWord)
        Me.Controls.Add(Me.txtReplacewith)
        Me.Controls.Add(Me.chbMatchWholeWord)
        Me.Controls.Add(Me.chbMatchCase)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.btnReplaceAll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_FindNext)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmFindText"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend Label1 As System.Windows.Forms.Label
    Public WithEvents btn_FindNext As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend Label2 As System.Windows.Forms.Label
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chbMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents chbMatchWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplacewith As System.Windows.Forms.TextBox
    Public WithEvents cboWord As System.Windows.Forms.ComboBox
End Class
