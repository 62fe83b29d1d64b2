Namespace AppShell
Partial Friend Class WaitForm
    Inherits System.Windows.Forms.Form

    Private lblMessage As System.Windows.Forms.Label
    Private components As System.ComponentModel.Container

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(30, 13, 78, 13)
        Me.lblMessage.Name = "lblMessage"
        '
        'WaitForm
        '
        Me.AccessibleName = ""
        Me.ClientSize = New System.Drawing.Size(840, 174)
        Me.Controls.Add(Me.lblMessage)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WaitForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
