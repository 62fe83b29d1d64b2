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

		''' <summary>
		''' Runs once, before first use of this type. If license validation throws, the type fails
		''' to initialize, and every later attempt to create it fails as well.
		''' </summary>
		Shared Sub New()
			LicenseManager.Validate(GetType(SqlConnectionProperties))
		End Sub

		Public Overrides ReadOnly Property DefaultTitle() As String
			Get
				Return ".DefaultSqlServerName".xloc()
			End Get
		End Property

		Public Overrides ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides Property ConnectionString() As String
			Get
				Return MyBase.ConnectionString
			End Get
			Set(ByVal value As String)
				' Only ArgumentException is caught and shown to the user. ShowAdvancedProperties
				' is skipped when the base setter rejects the value, and any other exception still
				' reaches the caller.
				Try
					MyBase.ConnectionString = value
					ShowAdvancedProperties()
				Catch ex As ArgumentException
					MessageBox.Show(Me, ex.Message(), ".InvalidArgument".xloc(), MessageBoxButtons.OK, MessageBoxIcon.Stop)
				End Try
			End Set
		End Property

		Public Overrides ReadOnly Property ServerName() As String
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides ReadOnly Property DataBase() As String
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides ReadOnly Property UserID() As String
			Get
				Return Nothing
			End Get
		End Property

		Public Overrides ReadOnly Property Password() As String
			Get
				Return Nothing
			End Get
		End Property

		<Browsable(False)> _
		Public Overrides ReadOnly Property IsValid() As Boolean
			Get
				Return True
			End Get
		End Property

		Public Overrides Function TestConnection() As Boolean
			Return True
		End Function

		Public Overrides Sub ShowAdvancedProperties()

		End Sub

	End Class
End Namespace
