Namespace EnhControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TitleBar
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Me.picTitleBar = New System.Windows.Forms.Panel()
        Me.Title = New System.Windows.Forms.Button()
        Me.imgCancel = New System.Windows.Forms.PictureBox()
        Me.picTitleBar.SuspendLayout()
        CType(Me.imgCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitleBar
        '
        Me.picTitleBar.Controls.Add(Me.Title)
        Me.picTitleBar.Controls.Add(Me.imgCancel)
        Me.picTitleBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.picTitleBar.Name = "picTitleBar"
        Me.picTitleBar.Size = New System.Drawing.Size(300, 24)
        Me.picTitleBar.TabIndex = 0
        '
        'Title
        '
        Me.Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Title.FlatAppearance.BorderSize = 0
        Me.Title.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Title.Location = New System.Drawing.Point(0, 0)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(276, 24)
        Me.Title.TabIndex = 0
        Me.Title.TabStop = False
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Title.UseVisualStyleBackColor = False
        '
        'imgCancel
        '
        Me.imgCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.imgCancel.Location = New System.Drawing.Point(276, 0)
        Me.imgCancel.Name = "imgCancel"
        Me.imgCancel.Size = New System.Drawing.Size(24, 24)
        Me.imgCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgCancel.TabIndex = 1
        Me.imgCancel.TabStop = False
        '
        'TitleBar
        '
        Me.Controls.Add(Me.picTitleBar)
        Me.Name = "TitleBar"
        Me.Size = New System.Drawing.Size(300, 24)
        Me.picTitleBar.ResumeLayout(False)
        CType(Me.imgCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitleBar As System.Windows.Forms.Panel
    Friend WithEvents imgCancel As System.Windows.Forms.PictureBox
    Public WithEvents Title As System.Windows.Forms.Button

End Class
End Namespace
