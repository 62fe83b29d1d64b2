Namespace DataSourceUI
Partial Class ServerConnectionSource

    Inherits ConnectionTestControl

    'UserControl overrides dispose to clean up the component list.

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As Object


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Label1 As Object
    Private WithEvents tbDatabase As System.Windows.Forms.TextBox
    Private Label2 As Object
    Private WithEvents tbPort As System.Windows.Forms.TextBox
    Private Label3 As Object
    Private Label4 As Object
    Private WithEvents tbPassword As System.Windows.Forms.TextBox
    Private WithEvents tbUserName As System.Windows.Forms.TextBox
    Private Label5 As Object
    Private WithEvents tbHost As System.Windows.Forms.TextBox

    Private Sub InitializeComponent()

        Me.tbDatabase = New System.Windows.Forms.TextBox()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.tbUserName = New System.Windows.Forms.TextBox()
        Me.tbHost = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label() With {.Name = "Label2", .Text = "&Port:", .Location = New System.Drawing.Point(12, 16), .Size = New System.Drawing.Size(100, 20)}
        Me.Label4 = New System.Windows.Forms.Label() With {.Name = "Label4", .Text = "&User Name:", .Location = New System.Drawing.Point(12, 60), .Size = New System.Drawing.Size(100, 20)}
        Me.Label3 = New System.Windows.Forms.Label() With {.Name = "Label3", .Text = "Pass&word:", .Location = New System.Drawing.Point(12, 107), .Size = New System.Drawing.Size(100, 20)}
        Me.Label1 = New System.Windows.Forms.Label() With {.Name = "Label1", .Text = "&Database:", .Location = New System.Drawing.Point(12, 154), .Size = New System.Drawing.Size(100, 20)}
        Me.Label5 = New System.Windows.Forms.Label() With {.Name = "Label5", .Text = "&Host:", .Location = New System.Drawing.Point(12, 201), .Size = New System.Drawing.Size(100, 20)}
        Me.SuspendLayout()
        '
        'tbDatabase
        '
        Me.tbDatabase.Location = New System.Drawing.Point(119, 151)
        Me.tbDatabase.Name = "tbDatabase"
        Me.tbDatabase.Size = New System.Drawing.Size(185, 20)
        Me.tbDatabase.TabIndex = 9
        '
        'tbPort
        '
        Me.tbPort.Location = New System.Drawing.Point(119, 13)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(185, 20)
        Me.tbPort.TabIndex = 1
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(119, 104)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(185, 20)
        Me.tbPassword.UseSystemPasswordChar = True
        Me.tbPassword.TabIndex = 7
        '
        'tbUserName
        '
        Me.tbUserName.Location = New System.Drawing.Point(119, 57)
        Me.tbUserName.Name = "tbUserName"
        Me.tbUserName.Size = New System.Drawing.Size(185, 20)
        Me.tbUserName.TabIndex = 5
        '
        'tbHost
        '
        Me.tbHost.Location = New System.Drawing.Point(119, 198)
        Me.tbHost.Name = "tbHost"
        Me.tbHost.Size = New System.Drawing.Size(185, 20)
        Me.tbHost.TabIndex = 11
        '
        'ServerConnectionSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbPort)
        Me.Controls.Add(Me.tbUserName)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbDatabase)
        Me.Controls.Add(Me.tbHost)
        Me.Controls.Add(DirectCast(Me.Label2, System.Windows.Forms.Control))
        Me.Controls.Add(DirectCast(Me.Label4, System.Windows.Forms.Control))
        Me.Controls.Add(DirectCast(Me.Label3, System.Windows.Forms.Control))
        Me.Controls.Add(DirectCast(Me.Label1, System.Windows.Forms.Control))
        Me.Controls.Add(DirectCast(Me.Label5, System.Windows.Forms.Control))
        Me.Size = New System.Drawing.Size(320, 230)
        Me.Name = "ServerConnectionSource"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
