Imports MIROVAN.Common
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.MetaData
Imports MIROVAN.DataEngine.DatabaseSnapshot
Imports ICSharpCode

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DataMigrationWarningDialog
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
        Me.imgQuery = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ProgressTitle = New System.Windows.Forms.Label()
        Me.QueryName = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblPleaseWait = New System.Windows.Forms.Label()
        Me.StatusText = New System.Windows.Forms.TextBox()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'imgQuery
        '
        Me.imgQuery.Location = New System.Drawing.Point(12, 12)
        Me.imgQuery.Size = New System.Drawing.Size(32, 32)
        Me.imgQuery.Name = "imgQuery"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Size = New System.Drawing.Size(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Visible = False
        '
        'ProgressTitle
        '
        Me.ProgressTitle.Location = New System.Drawing.Point(56, 12)
        Me.ProgressTitle.Size = New System.Drawing.Size(350, 16)
        Me.ProgressTitle.Name = "ProgressTitle"
        Me.ProgressTitle.Text = "Data Migration"
        '
        'QueryName
        '
        Me.QueryName.Location = New System.Drawing.Point(56, 32)
        Me.QueryName.Size = New System.Drawing.Size(350, 16)
        Me.QueryName.Name = "QueryName"
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(12, 56)
        Me.lblWarning.Size = New System.Drawing.Size(396, 32)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Text = "Running the migration changes the data store. Please confirm to go on."
        '
        'lblPleaseWait
        '
        Me.lblPleaseWait.Location = New System.Drawing.Point(12, 92)
        Me.lblPleaseWait.Size = New System.Drawing.Size(396, 16)
        Me.lblPleaseWait.Name = "lblPleaseWait"
        Me.lblPleaseWait.Text = "Please wait..."
        Me.lblPleaseWait.Visible = False
        '
        'StatusText
        '
        Me.StatusText.Location = New System.Drawing.Point(12, 112)
        Me.StatusText.Size = New System.Drawing.Size(396, 90)
        Me.StatusText.Name = "StatusText"
        Me.StatusText.Multiline = True
        Me.StatusText.ReadOnly = True
        Me.StatusText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(252, 214)
        Me.btnExecute.Size = New System.Drawing.Size(75, 24)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Text = "Execute"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(333, 214)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'DataMigrationWarningDialog
        '
        Me.ClientSize = New System.Drawing.Size(420, 250)
        Me.Controls.Add(Me.imgQuery)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ProgressTitle)
        Me.Controls.Add(Me.QueryName)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblPleaseWait)
        Me.Controls.Add(Me.StatusText)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "DataMigrationWarningDialog"
        Me.Text = "Data Migration"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents StatusText As System.Windows.Forms.TextBox
    Public WithEvents imgQuery As System.Windows.Forms.PictureBox
    Public WithEvents ProgressTitle As System.Windows.Forms.Label
    Friend WithEvents QueryName As System.Windows.Forms.Label
    Friend WithEvents lblPleaseWait As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
