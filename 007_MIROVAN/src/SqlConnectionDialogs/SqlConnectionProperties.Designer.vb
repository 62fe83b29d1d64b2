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
