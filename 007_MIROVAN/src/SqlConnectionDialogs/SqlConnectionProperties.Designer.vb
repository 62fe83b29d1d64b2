Option Strict On
Option Explicit On


Namespace SqlConnectionDialogs
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class SqlConnectionProperties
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
			Me.ServerComboBox = New System.Windows.Forms.ComboBox()
			Me.Panel1 = New System.Windows.Forms.Panel()
			Me.Label2 = New System.Windows.Forms.Label()
			Me.UserTextBox = New System.Windows.Forms.TextBox()
			Me.Label3 = New System.Windows.Forms.Label()
			Me.PasswordTextBox = New System.Windows.Forms.TextBox()
			Me.Label4 = New System.Windows.Forms.Label()
			Me.DatabaseComboBox = New System.Windows.Forms.ComboBox()
			Me.RefreshButton = New System.Windows.Forms.Button()
			Me.WindowsSecRadioButton = New System.Windows.Forms.RadioButton()
			Me.SQLSecRadioButton = New System.Windows.Forms.RadioButton()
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
			Me.TableLayoutPanel1.RowCount = 5
			Me.TableLayoutPanel1.Size = New System.Drawing.Size(420, 145)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label1.Name = "Label1"
			Me.Label1.Text = "&Server name:"
			Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
			Me.ServerComboBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.ServerComboBox.Name = "ServerComboBox"
			Me.TableLayoutPanel1.Controls.Add(Me.ServerComboBox, 1, 0)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Panel1.Name = "Panel1"
			Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
			Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label2.Name = "Label2"
			Me.Label2.Text = "&User name:"
			Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
			Me.UserTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.UserTextBox.Name = "UserTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.UserTextBox, 1, 2)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label3.Name = "Label3"
			Me.Label3.Text = "&Password:"
			Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
			Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.PasswordTextBox.Name = "PasswordTextBox"
			Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 3)
			Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
			Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Label4.Name = "Label4"
			Me.Label4.Text = "&Database name:"
			Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
			Me.DatabaseComboBox.Dock = System.Windows.Forms.DockStyle.Fill
			Me.DatabaseComboBox.Name = "DatabaseComboBox"
			Me.TableLayoutPanel1.Controls.Add(Me.DatabaseComboBox, 1, 4)
			Me.PasswordTextBox.UseSystemPasswordChar = True
			Me.WindowsSecRadioButton.AutoSize = True
			Me.WindowsSecRadioButton.Location = New System.Drawing.Point(3, 4)
			Me.WindowsSecRadioButton.Name = "WindowsSecRadioButton"
			Me.WindowsSecRadioButton.Text = "Use &Windows Authentication"
			Me.SQLSecRadioButton.AutoSize = True
			Me.SQLSecRadioButton.Checked = True
			Me.SQLSecRadioButton.Location = New System.Drawing.Point(200, 4)
			Me.SQLSecRadioButton.Name = "SQLSecRadioButton"
			Me.SQLSecRadioButton.Text = "Use S&QL Server Authentication"
			Me.Panel1.Controls.Add(Me.WindowsSecRadioButton)
			Me.Panel1.Controls.Add(Me.SQLSecRadioButton)
			Me.RefreshButton.Dock = System.Windows.Forms.DockStyle.Top
			Me.RefreshButton.Name = "RefreshButton"
			Me.RefreshButton.Text = "&Refresh"
			Me.Controls.Add(Me.RefreshButton)
			'
			'this
			'
			Me.Controls.Add(Me.TableLayoutPanel1)
			Me.Size = New System.Drawing.Size(420, 175)
			Me.TableLayoutPanel1.ResumeLayout(False)
			Me.ResumeLayout(False)
		End Sub

		Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents Label4 As System.Windows.Forms.Label
		Friend WithEvents ServerComboBox As System.Windows.Forms.ComboBox
		Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
		Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
		Friend WithEvents DatabaseComboBox As System.Windows.Forms.ComboBox
		Friend WithEvents Label2 As System.Windows.Forms.Label
		Friend WithEvents RefreshButton As System.Windows.Forms.Button
		Friend WithEvents SQLSecRadioButton As System.Windows.Forms.RadioButton
		Friend WithEvents WindowsSecRadioButton As System.Windows.Forms.RadioButton
		Friend WithEvents Panel1 As System.Windows.Forms.Panel
	End Class
End Namespace
