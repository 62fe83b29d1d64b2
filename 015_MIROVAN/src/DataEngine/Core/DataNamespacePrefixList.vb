Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataEngine.Core
''' <summary>
''' This is a StringConverter, so a property grid reads and writes the property as text. Its value
''' list is Shared by every property that uses this converter.
''' </summary>
Public Class DataNamespacePrefixList : Inherits StringConverter
	''' <summary>
	'''     A value list of Data Name-space Values.
	''' </summary>
	Private Shared _Values As String() = Nothing

	''' <summary>
	'''     Gets or Sets the Value List.
	''' </summary>
	<XmlIgnore()>
	Public Shared Property Values As String()
		Get
			Return Nothing
		End Get
		Set(ByVal value As String())
		End Set
	End Property

	''' <summary>
	'''     Get the Standard Values.
	''' </summary>
	Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As _
		StandardValuesCollection
		Return Nothing
	End Function
	''' <summary>
	''' Can the Value be Altered.
	''' </summary>
	Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
		' Returning True makes the property grid show a drop-down of the standard values. It says
		' nothing about whether the value can be edited.
		Return True
	End Function
	''' <summary>
	''' Returning True marks the list as exclusive, so the grid only accepts values picked from it,
	''' not free text.
	''' </summary>
	Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
		Return True
	End Function
	''' <summary>
	'''     Loads the Prefix List.
	''' </summary>
	Public Shared Sub LoadList(ByVal NameList As XmlQualifiedName())
	End Sub
End Class
End Namespace
