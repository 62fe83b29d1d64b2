<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class frmExecutionProgress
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
        Me.components = New System.ComponentModel.Container()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.txtStatusDetails = New System.Windows.Forms.TextBox()
        Me.imgExecution = New System.Windows.Forms.PictureBox()
        Me.ProgressTitle = New System.Windows.Forms.Label()
        Me.lblStatusTitle = New System.Windows.Forms.Label()
        Me.lblProgressCount = New System.Windows.Forms.Label()
        Me.lblPleaseWait = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelTimer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnStop = New System.Windows.Forms.Button()
        CType(Me.imgExecution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Name = "ProgressBar"
        '
        'txtStatusDetails
        '
        Me.txtStatusDetails.Multiline = True
        Me.txtStatusDetails.Name = "txtStatusDetails"
        Me.txtStatusDetails.ReadOnly = True
        '
        'imgExecution
        '
        Me.imgExecution.Name = "imgExecution"
        Me.imgExecution.TabStop = False
        '
        'ProgressTitle
        '
        Me.ProgressTitle.Name = "ProgressTitle"
        '
        'lblStatusTitle
        '
        Me.lblStatusTitle.Name = "lblStatusTitle"
        '
        'lblProgressCount
        '
        Me.lblProgressCount.Name = "lblProgressCount"
        '
        'lblPleaseWait
        '
        Me.lblPleaseWait.Name = "lblPleaseWait"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelTimer})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabelTimer
        '
        Me.ToolStripStatusLabelTimer.Name = "ToolStripStatusLabelTimer"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnStop
        '
        Me.btnStop.Name = "btnStop"
        '
        'frmExecutionProgress
        '
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblPleaseWait)
        Me.Controls.Add(Me.lblProgressCount)
        Me.Controls.Add(Me.lblStatusTitle)
        Me.Controls.Add(Me.ProgressTitle)
        Me.Controls.Add(Me.imgExecution)
        Me.Controls.Add(Me.txtStatusDetails)
        Me.Controls.Add(Me.ProgressBar)
        Me.KeyPreview = True
        Me.Name = "frmExecutionProgress"
        CType(Me.imgExecution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents txtStatusDetails As System.Windows.Forms.TextBox
    Public WithEvents imgExecution As System.Windows.Forms.PictureBox
    Public WithEvents ProgressTitle As System.Windows.Forms.Label
    Friend WithEvents lblStatusTitle As System.Windows.Forms.Label
    Friend WithEvents lblProgressCount As System.Windows.Forms.Label
    Friend WithEvents lblPleaseWait As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabelTimer As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents btnStop As System.Windows.Forms.Button
End Class
