Option Explicit On
Option Strict On

Namespace SqlConnectionPages
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class ConnectionPropertiesPage
		Inherits ConnectionTestControl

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

		'Required by the Control Designer
		Private components As System.ComponentModel.IContainer

		' NOTE: The following procedure is required by the Component Designer
		' It can be modified using the Component Designer.
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
			Me.Label1 = New System.Windows.Forms.Label()
			Me.ServerTextBox = New System.Windows.Forms.TextBox()
			Me.Label2 = New System.Windows.Forms.Label()
			Me.UserTextBox = New System.Windows.Forms.TextBox()
			Me.Label3 = New System.Windows.Forms.Label()
			Me.PasswordTextBox = New System.Windows.Forms.TextBox()
			Me.Label4 = New System.Windows.Forms.Label()
			Me.DatabaseTextBox = New System.Windows.Forms.TextBox()
			Me.TableLayoutPanel1.SuspendLayout()
			Me.SuspendLayout()
			'
			'TableLayoutPanel1
			'
			Me.TableLayoutPanel1.ColumnCount = 2
			Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
			Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
			Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
			Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
			Me.TableLayoutPanel1.RowCount = 4
			Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 116)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label1.Name = "Label1"
			Me.Label1.Text = "&Data source:"
			Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
			Me.ServerTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.ServerTextBox.Name = "ServerTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.ServerTextBox, 1, 0)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label2.Name = "Label2"
			Me.Label2.Text = "&User name:"
			Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
			Me.UserTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.UserTextBox.Name = "UserTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.UserTextBox, 1, 1)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label3.Name = "Label3"
			Me.Label3.Text = "&Password:"
			Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
			Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.PasswordTextBox.Name = "PasswordTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 2)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label4.Name = "Label4"
			Me.Label4.Text = "Data&base:"
			Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
			Me.DatabaseTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.DatabaseTextBox.Name = "DatabaseTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.DatabaseTextBox, 1, 3)
			Me.PasswordTextBox.UseSystemPasswordChar = True
			'
			'this
			'
			Me.Controls.Add(Me.TableLayoutPanel1)
			Me.Size = New System.Drawing.Size(420, 120)
			Me.TableLayoutPanel1.ResumeLayout(False)
			Me.ResumeLayout(False)
		End Sub

		Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
		Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
		Friend WithEvents ServerTextBox As System.Windows.Forms.TextBox
		Friend WithEvents DatabaseTextBox As System.Windows.Forms.TextBox
		Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents Label2 As System.Windows.Forms.Label
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents Label4 As System.Windows.Forms.Label
		Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	End Class
End Namespace
