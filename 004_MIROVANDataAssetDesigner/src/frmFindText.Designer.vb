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
        Me.Label1.Name = "Label1"
        '
        'btn_FindNext
        '
        Me.btn_FindNext.Name = "btn_FindNext"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Name = "btn_Cancel"
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Name = "btnReplaceAll"
        '
        'btnReplace
        '
        Me.btnReplace.Name = "btnReplace"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'chbMatchCase
        '
        Me.chbMatchCase.Name = "chbMatchCase"
        '
        'chbMatchWholeWord
        '
        Me.chbMatchWholeWord.Name = "chbMatchWholeWord"
        '
        'txtReplacewith
        '
        Me.txtReplacewith.Name = "txtReplacewith"
        '
        'cboWord
        '
        Me.cboWord.Name = "cboWord"
        '
        'frmFindText
        '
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
