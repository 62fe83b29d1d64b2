Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary
Imports System.Globalization

''' <summary>
''' Type converter that gives a property grid a fixed drop-down of data source types. The list holds
''' either the caller's allowed providers or every enum member except None.
''' </summary>
<LicenseProvider(GetType(AppLicenseProvider))> _
Public Class DataSourceTypesList
	Inherits StringConverter

	Private Shared _Values() As Core.DataSourceTypes

	''' <summary>
	''' Callers may set this at any time. Because Values reloads the list on each read, a change
	''' takes effect at the next read.
	''' </summary>
	Public Shared AllowedProviders() As DataSourceTypes

	Shared Sub New()
		LicenseManager.Validate(GetType(DataSourceTypesList))
	End Sub

	<XmlIgnore()> _
	Public Shared ReadOnly Property Values() As Core.DataSourceTypes()
		Get
			' The list is rebuilt on every read, so it always reflects the current
			' AllowedProviders.
			LoadList()
			Return _Values
		End Get
	End Property

	Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
		Return New StandardValuesCollection(DataSourceTypesList.Values)
	End Function

	Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
		Return True
	End Function

	Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
		' Returning True here limits the user to the listed values, with no free text.
		Return True
	End Function

	Public Shared Function HasValues() As Boolean
		LoadList()
		' True only when the list exists and has at least one entry; the array length converts to
		' False when it is zero.
		Return CBool(_Values IsNot Nothing AndAlso _Values.Length)
	End Function

	Public Shared Sub LoadList()
		'The allowed providers when a caller has set them, else every source type
		If AllowedProviders IsNot Nothing AndAlso AllowedProviders.Length > 0 Then
			_Values = AllowedProviders
		Else
			' For example, an enum with None and three other members yields those three, in
			' declaration order.
			_Values = [Enum].GetValues(GetType(Core.DataSourceTypes)).Cast(Of Core.DataSourceTypes)().Where(Function(t) t <> Core.DataSourceTypes.None).ToArray()
		End If
	End Sub

	Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
		Return (sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType))
	End Function

	Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
		Return (destinationType Is GetType(String) OrElse MyBase.CanConvertTo(context, destinationType))
	End Function

	Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
		' Parses by member name, case-sensitively. A name that is not a member makes Enum.Parse
		' throw ArgumentException.
		Return [Enum].Parse(GetType(Core.DataSourceTypes), DirectCast(value, String))
	End Function

	Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
		' An enum's ToString gives its member name, which ConvertFrom parses back to the same
		' value.
		Return value.ToString()
	End Function

End Class
