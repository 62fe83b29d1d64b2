Imports MIROVAN.Common
Imports System
Imports System.ComponentModel

''' <summary>
''' Database XSD (XML Schema Database) File URI function.
''' </summary>
<Serializable,LicenseProvider(GetType(DataURILicenseProvider)), TypeConverter(GetType(DataXSDPropertiesConverter))> _
Public Class DataXSDBuilder
	Inherits DataURIBuilder

#Region "Constructors"

	''' <summary>
	''' Validate the license of the DataXSDBuilder class.
	''' </summary>
	Shared Sub New()
		' Runs once, before the first use of the type. If LicenseManager.Validate throws, the type
		' initializer fails and every later use of DataXSDBuilder fails with it.
		LicenseManager.Validate(GetType(DataXSDBuilder))
	End Sub

	''' <summary>
	''' Create a new instance of the DataXSDBuilder class.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Create a new instance of the DataXSDBuilder class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As String)
		MyBase.New(Value)
	End Sub

	''' <summary>
	''' Create a new instance of the DataXSDBuilder class.
	''' </summary>
	''' <param name="Value">The Input URI.</param>
	Public Sub New(ByVal Value As System.Uri)
		MyBase.New(Value)
	End Sub

#End Region

#Region "Shared Functions"

	''' <summary>
	''' Parse a URI into a DataXSDBuilder class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	''' <param name="URI">The DataXSDBuilder returned.</param>
	Public Overloads Shared Function TryParse(Value As String, ByRef URI As DataXSDBuilder) As Boolean
		' The caller must pass an existing instance. It is filled in place and never created or
		' replaced, so the caller's own object receives the parsed values.
		URI.SetData(Value)
		' This is read after SetData, so the result describes the value just parsed.
		TryParse = URI.IsValid
	End Function

	''' <summary>
	''' Parse a URI into a DataXSDBuilderRead class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	''' <param name="URI">The DataXSDBuilderRead returned.</param>
	Public Overloads Shared Function TryParse(Value As String, ByRef URI As DataXSDBuilderRead) As Boolean
		' Same contract as the DataXSDBuilder overload: fill the given instance, then report
		' IsValid.
		URI.SetData(Value)
		TryParse = URI.IsValid
	End Function

	''' <summary>
	''' Parse a URI into a DataXSDBuilderWrite class.
	''' </summary>
	''' <param name="Value">The URI.</param>
	''' <param name="URI">The DataXSDBuilderWrite returned.</param>
	Public Overloads Shared Function TryParse(Value As String, ByRef URI As DataXSDBuilderWrite) As Boolean
		' Same contract as the DataXSDBuilder overload: fill the given instance, then report
		' IsValid.
		URI.SetData(Value)
		TryParse = URI.IsValid
	End Function

#End Region

End Class
