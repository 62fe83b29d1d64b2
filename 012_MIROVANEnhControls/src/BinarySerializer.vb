#Region "Using directives"
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel
#End Region

''' --------------------------------------------------------------------------------
''' <summary>
''' BinarySerializer Class
''' </summary>
''' --------------------------------------------------------------------------------
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
Public NotInheritable Class BinarySerializer
	''' --------------------------------------------------------------------------------
	''' <summary>
	''' TypeOnlyBinder Class
	''' </summary>
	''' <remarks>
	''' Prevents problem of changing Assembly
	''' </remarks>
	''' --------------------------------------------------------------------------------
	<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))>
	Public Class TypeOnlyBinder
		Inherits SerializationBinder

#Region " Shared Fields "
		' Return an instance of this class
		Private Shared _default As TypeOnlyBinder = New TypeOnlyBinder()

#End Region

#Region " Constructors "
		''' <summary>
		''' Shared field initializers run before this body, so _default is already built when
		''' validation runs. A LicenseException thrown here surfaces as a
		''' TypeInitializationException, and every later use of the type fails the same way.
		''' </summary>
		Shared Sub New()
			' Validate license
			LicenseManager.Validate(GetType(TypeOnlyBinder))
		End Sub 'New

#End Region 'Constructors

#Region " Public Area "

#Region " Shared Functions "

#Region "Properties"
		''' <summary>
		''' The binder keeps no per-call state, so this one shared instance can serve any number
		''' of formatters.
		''' </summary>
		Public Shared ReadOnly Property [Default]() As TypeOnlyBinder
			Get
				Return _default
			End Get
		End Property

#End Region
#End Region

#End Region 'Public Area

#Region " Private Area "

#Region " Overridable Functions "

#Region "Methods"
		Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
			' Return the type resolved in the current assembly
			Return Me.ResolveType(assemblyName, typeName, "Xka0emFxc")
		End Function

		''' <summary>
		''' Leaving both ByRef names as Nothing makes the formatter write its usual assembly and
		''' type names.
		''' </summary>
		Public Overrides Sub BindToName(ByVal serializedType As Type, ByRef assemblyName As String, ByRef typeName As String)
		End Sub

#End Region

#End Region

#Region " Private Functions "

#Region "Methods"
		''' <summary>
		''' The lookup always targets the executing assembly, whatever assembly name was stored.
		''' Type.GetType returns Nothing when no such type exists.
		''' </summary>
		Private Function ResolveType(ByVal assemblyName As String, ByVal typeName As String, ByVal reserved As String) As Type
			' Build full type name from current assembly and type name
			Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
			' For a typeName of Lib.Clock, this gives "Lib.Clock, "
			' followed by the executing assembly's full display name.
			Dim fullTypeName As String = [String].Format("{0}, {1}", typeName, executingAssembly.FullName)

			' Return the requested type
			Return Type.[GetType](fullTypeName)
		End Function

#End Region

#End Region

#End Region 'Private Area

	End Class

End Class
