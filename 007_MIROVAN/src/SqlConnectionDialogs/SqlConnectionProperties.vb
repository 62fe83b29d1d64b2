' Edits a SQL Server connection through a SqlConnectionStringBuilder that sits between the string
' and the page's boxes. Setting ConnectionString parses the string into the builder, then copies
' the builder's values into the boxes. Reading it copies the boxes back first, so keys that have
' no box survive a round trip. TestConnection reads that getter, so it always tries what the boxes
' currently show.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlClient
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.UtilityLibrary
Imports LicensingModel


Namespace SqlConnectionDialogs
	<ToolboxItem(False)> _
	<System.ComponentModel.LicenseProvider(GetType(DataStoreLicenseProvider))> _
	Friend Class SqlConnectionProperties
		Inherits ConnectionTestControl

		Shared Sub New()
			' The shared constructor runs once, before the type is first used, so a failed license
			' check throws and the page cannot be created at all.
			LicenseManager.Validate(GetType(SqlConnectionProperties))
		End Sub

		Public Overrides ReadOnly Property DefaultTitle() As String
			Get
				Return ".DefaultSqlServerName".xloc()
			End Get
		End Property

		Private ReadOnly _Builder As New SqlConnectionStringBuilder()

		Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
			Get
				Return _Builder
			End Get
		End Property

		Public Overrides Property ConnectionString() As String
			Get
				' The boxes go into the builder, which keeps the string's other settings.
				_Builder.DataSource = ServerComboBox.Text
				_Builder.InitialCatalog = DatabaseComboBox.Text
				_Builder.IntegratedSecurity = WindowsSecRadioButton.Checked
				' With Windows security checked, the user and password are cleared in the builder,
				' so credentials still typed in the boxes don't enter the string.
				_Builder.UserID = If(WindowsSecRadioButton.Checked, "", UserTextBox.Text)
				_Builder.Password = If(WindowsSecRadioButton.Checked, "", PasswordTextBox.Text)
				Return _Builder.ConnectionString
			End Get
			Set(ByVal value As String)
				' Only ArgumentException is caught and shown to the user. ShowAdvancedProperties
				' is skipped when the builder rejects the value, and any other exception still
				' reaches the caller.
				Try
					_Builder.ConnectionString = value
					ShowAdvancedProperties()
				Catch ex As ArgumentException
					MessageBox.Show(Me, ex.Message(), ".InvalidArgument".xloc(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
				End Try
			End Set
		End Property

		Public Overrides ReadOnly Property ServerName() As String
			Get
				Return ServerComboBox.Text
			End Get
		End Property

		Public Overrides ReadOnly Property DataBase() As String
			Get
				Return DatabaseComboBox.Text
			End Get
		End Property

		Public Overrides ReadOnly Property UserID() As String
			Get
				Return UserTextBox.Text
			End Get
		End Property

		Public Overrides ReadOnly Property Password() As String
			Get
				Return PasswordTextBox.Text
			End Get
		End Property

		<Browsable(False)> _
		Public Overrides ReadOnly Property IsValid() As Boolean
			Get
				' A server name of only spaces counts as empty, and the database and credentials
				' are not checked.
				Return ServerComboBox.Text.Trim().Length > 0
			End Get
		End Property

		Public Overrides Function TestConnection() As Boolean
			Try
				' Opening the connection and disposing it at once is the whole test. Any failure,
				' including a malformed string, goes to TestResult, and success passes Nothing.
				Using connection As New SqlConnection(Me.ConnectionString)
					connection.Open()
				End Using
			Catch ex As Exception
				Return TestResult(ex)
			End Try
			Return TestResult(Nothing)
		End Function

		''' <summary>
		''' Shows the connection's properties in the page's boxes.
		''' </summary>
		Public Overrides Sub ShowAdvancedProperties()
			ServerComboBox.Text = _Builder.DataSource
			DatabaseComboBox.Text = _Builder.InitialCatalog
			WindowsSecRadioButton.Checked = _Builder.IntegratedSecurity
			' Both buttons are set so that the SQL login option is selected whenever integrated
			' security is off.
			SQLSecRadioButton.Checked = Not _Builder.IntegratedSecurity
			UserTextBox.Text = _Builder.UserID
			PasswordTextBox.Text = _Builder.Password
		End Sub

	End Class
End Namespace
