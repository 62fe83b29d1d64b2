<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadingProgress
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
    Me.ProgressBar = New System.Windows.Forms.ProgressBar()
    Me.StatusText = New System.Windows.Forms.TextBox()
    Me.imgQuery = New System.Windows.Forms.PictureBox()
    Me.ProgressTitle = New System.Windows.Forms.Label()
    Me.ItemName = New System.Windows.Forms.Label()
    Me.ItemCount = New System.Windows.Forms.Label()
    Me.lblPleaseWait = New System.Windows.Forms.Label()
    CType(Me.imgQuery, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ProgressBar
    '
    Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ProgressBar.Location = New System.Drawing.Point(69, 34)
    Me.ProgressBar.Name = "ProgressBar"
    Me.ProgressBar.Size = New System.Drawing.Size(320, 20)
    Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.ProgressBar.TabIndex = 0
    '
    'StatusText
    '
    Me.StatusText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.StatusText.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.StatusText.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.StatusText.Location = New System.Drawing.Point(69, 66)
    Me.StatusText.Name = "StatusText"
    Me.StatusText.ReadOnly = True
    Me.StatusText.Size = New System.Drawing.Size(317, 13)
    Me.StatusText.TabIndex = 3
    '
    'imgQuery
    '
    Me.imgQuery.InitialImage = Nothing
    Me.imgQuery.Location = New System.Drawing.Point(-1, -2)
    Me.imgQuery.Name = "imgQuery"
    Me.imgQuery.Size = New System.Drawing.Size(64, 64)
    Me.imgQuery.TabIndex = 5
    Me.imgQuery.TabStop = False
    '
    'ProgressTitle
    '
    Me.ProgressTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ProgressTitle.BackColor = System.Drawing.SystemColors.Control
    Me.ProgressTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ProgressTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ProgressTitle.Location = New System.Drawing.Point(69, 6)
    Me.ProgressTitle.Name = "ProgressTitle"
    Me.ProgressTitle.Size = New System.Drawing.Size(317, 18)
    Me.ProgressTitle.TabIndex = 7
    '
    'ItemName
    '
    Me.ItemName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ItemName.Location = New System.Drawing.Point(69, 50)
    Me.ItemName.Name = "ItemName"
    Me.ItemName.Size = New System.Drawing.Size(240, 13)
    Me.ItemName.TabIndex = 8
    '
    'ItemCount
    '
    Me.ItemCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ItemCount.Location = New System.Drawing.Point(279, 51)
    Me.ItemCount.Name = "ItemCount"
    Me.ItemCount.Size = New System.Drawing.Size(107, 11)
    Me.ItemCount.TabIndex = 9
    Me.ItemCount.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblPleaseWait
    '
    Me.lblPleaseWait.AutoSize = True
    Me.lblPleaseWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPleaseWait.Location = New System.Drawing.Point(175, 86)
    Me.lblPleaseWait.Name = "lblPleaseWait"
    Me.lblPleaseWait.Size = New System.Drawing.Size(66, 13)
    Me.lblPleaseWait.TabIndex = 10
    Me.lblPleaseWait.Text = "Please wait"
    '
    'frmLoadingProgress
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(398, 103)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblPleaseWait)
    Me.Controls.Add(Me.ItemCount)
    Me.Controls.Add(Me.ItemName)
    Me.Controls.Add(Me.ProgressTitle)
    Me.Controls.Add(Me.imgQuery)
    Me.Controls.Add(Me.ProgressBar)
    Me.Controls.Add(Me.StatusText)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "frmLoadingProgress"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Loading..."
    Me.TopMost = True
    CType(Me.imgQuery, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
  Friend WithEvents StatusText As System.Windows.Forms.TextBox
    Public WithEvents imgQuery As System.Windows.Forms.PictureBox
    Public WithEvents ProgressTitle As System.Windows.Forms.Label
  Friend WithEvents ItemName As System.Windows.Forms.Label
  Friend WithEvents ItemCount As System.Windows.Forms.Label
  Friend WithEvents lblPleaseWait As System.Windows.Forms.Label
End Class
