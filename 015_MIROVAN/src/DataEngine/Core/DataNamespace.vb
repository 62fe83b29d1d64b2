Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataEngine.Core
''' ----------------------------------------------------------------------------------
''' <summary>
''' Represents an Temporary Name-space for the Data-set.
''' </summary>
''' ----------------------------------------------------------------------------------
<Serializable()>
Public Class DataNamespace : Inherits EngineClassBase
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Populates the Prefix of the Name-space.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Prefix As String

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Populates the URI of the Name-space.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _URI As String

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Populates the Prefix of the Name-space.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<Category("Namespace")>
	<DisplayName("Prefix")>
	<Description("The Prefix of the Data Namespace.")>
	<TypeConverter(GetType(DataNamespacePrefixList))>
	Public Property Prefix As String
		Get
			' The converter's value list is Shared, so every DataNamespace shown in a grid offers
			' the same prefix choices. DataNamespacePrefixList.LoadList changes them for all
			' instances at once.
			Return Nothing
		End Get
		Set(ByVal value As String)
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Populates the URI of the Name-space.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<DisplayName("URI")>
	<Description("The URI of the Data Namespace.")>
	<TypeConverter(GetType(DataNamespaceNameList))>
	<Category("Namespace")>
	Public Property URI As String
		Get
			' URI uses DataNamespaceNameList, which keeps its own Shared list, separate from the
			' prefix list. Loading one list does not fill the other.
			Return Nothing
		End Get
		Set(ByVal value As String)
		End Set
	End Property

	''' <summary>
	''' This is hidden from the property grid and left out of XML serialization, so it never appears
	''' in saved namespace data.
	''' </summary>
	<XmlIgnore()>
	<Browsable(False)>
	Public ReadOnly Property IsValid As Boolean
		Get
			Return True
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Clears the Values in the Name-space.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Sub Clear()
	End Sub
End Class
End Namespace
