Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataEngine.Core
''' <summary>
''' This works the same way as DataNamespacePrefixList but keeps its own Shared list, used for
''' namespace URIs.
''' </summary>
Public Class DataNamespaceNameList : Inherits StringConverter
	''' <summary>
	'''     A value list of Namespace Values.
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
		' Returning True makes the property grid show a drop-down of the standard values for the
		' URI.
		Return True
	End Function
	''' <summary>
	''' Returning True limits URI entry in the grid to the values in the list.
	''' </summary>
	Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
		Return True
	End Function
	''' <summary>
	'''     Loads the Name List.
	''' </summary>
	Public Shared Sub LoadList(ByVal NameList As XmlQualifiedName())
	End Sub
End Class
End Namespace
