<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchText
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboWord = New System.Windows.Forms.ComboBox()
        Me.chbMatchCase = New System.Windows.Forms.CheckBox()
        Me.chkFullMatch = New System.Windows.Forms.CheckBox()
        Me.btnFindNext = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Find what:"
        '
        'cboWord
        '
        Me.cboWord.Location = New System.Drawing.Point(86, 12)
        Me.cboWord.Size = New System.Drawing.Size(190, 21)
        Me.cboWord.Name = "cboWord"
        '
        'chbMatchCase
        '
        Me.chbMatchCase.Location = New System.Drawing.Point(12, 44)
        Me.chbMatchCase.Size = New System.Drawing.Size(120, 20)
        Me.chbMatchCase.Name = "chbMatchCase"
        Me.chbMatchCase.Text = "Match case"
        '
        'chkFullMatch
        '
        Me.chkFullMatch.Location = New System.Drawing.Point(12, 66)
        Me.chkFullMatch.Size = New System.Drawing.Size(160, 20)
        Me.chkFullMatch.Name = "chkFullMatch"
        Me.chkFullMatch.Text = "Match whole word only"
        '
        'btnFindNext
        '
        Me.btnFindNext.Location = New System.Drawing.Point(290, 10)
        Me.btnFindNext.Size = New System.Drawing.Size(80, 24)
        Me.btnFindNext.Name = "btnFindNext"
        Me.btnFindNext.Text = "Find Next"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(290, 40)
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 24)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel1)
        '
        'frmSearchText
        '
        Me.ClientSize = New System.Drawing.Size(380, 130)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboWord)
        Me.Controls.Add(Me.chbMatchCase)
        Me.Controls.Add(Me.chkFullMatch)
        Me.Controls.Add(Me.btnFindNext)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmSearchText"
        Me.Text = "Find"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend Label1 As System.Windows.Forms.Label
    Public WithEvents btnFindNext As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chbMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents cboWord As System.Windows.Forms.ComboBox
    Friend WithEvents chkFullMatch As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
