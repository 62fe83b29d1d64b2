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
				' Nothing is caught here, so an exception from the base setter reaches the caller
				' and ShowAdvancedProperties does not run.
				MyBase.ConnectionString = value
				ShowAdvancedProperties()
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
