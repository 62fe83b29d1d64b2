Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Common
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.UtilityLibrary
Imports LicensingModel

Namespace SqlConnectionPages
	<System.ComponentModel.LicenseProvider(GetType(DataStoreLicenseProvider))> _
	Partial Friend Class ConnectionPropertiesPage
		Inherits ConnectionTestControl

		''' <summary>
		''' Runs once, before first use of this type. If license validation throws, the type cannot
		''' be initialized or created afterwards.
		''' </summary>
		Shared Sub New()
			LicenseManager.Validate(GetType(ConnectionPropertiesPage))
		End Sub

		Public Overrides ReadOnly Property DefaultTitle() As String
			Get
				Return ".DefaultVistaDBName".xloc()
			End Get
		End Property

		Private ReadOnly _Builder As New DbConnectionStringBuilder()

		Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
			Get
				Return _Builder
			End Get
		End Property

		Public Overrides Property ConnectionString() As String
			Get
				' The boxes go into the builder, which keeps the string's other settings.
				_Builder("Data Source") = ServerTextBox.Text
				_Builder("Database") = DatabaseTextBox.Text
				_Builder("User ID") = UserTextBox.Text
				_Builder("Password") = PasswordTextBox.Text
				Return _Builder.ConnectionString
			End Get
			Set(ByVal value As String)
				' Nothing is caught here, so an exception from the builder reaches the caller
				' and ShowAdvancedProperties does not run.
				_Builder.ConnectionString = value
				ShowAdvancedProperties()
			End Set
		End Property

		Public Overrides ReadOnly Property ServerName() As String
			Get
				Return ServerTextBox.Text
			End Get
		End Property

		Public Overrides ReadOnly Property DataBase() As String
			Get
				Return DatabaseTextBox.Text
			End Get
		End Property

		<Browsable(False)> _
		Public Overrides ReadOnly Property IsValid() As Boolean
			Get
				Return ServerTextBox.Text.Trim().Length > 0
			End Get
		End Property

		Public Overrides Function TestConnection() As Boolean
			' A VistaDB database is a file; its engine can't be had here, so the file is what is tried.
			Try
				Using stream As IO.Stream = IO.File.OpenRead(ServerTextBox.Text)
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
			ServerTextBox.Text = Value("Data Source")
			DatabaseTextBox.Text = Value("Database")
			UserTextBox.Text = Value("User ID")
			PasswordTextBox.Text = Value("Password")
		End Sub

		Private Function Value(ByVal key As String) As String
			Dim found As Object = Nothing
			If _Builder.TryGetValue(key, found) Then Return Convert.ToString(found)
			Return ""
		End Function


	End Class
End Namespace
