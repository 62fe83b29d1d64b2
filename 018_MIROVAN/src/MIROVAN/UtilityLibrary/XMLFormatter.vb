' Shared XML helpers that work on strings, XmlDocument and LINQ to XML types. They indent and
' format documents; strip tags, a root element, attributes, namespaces, declarations and invalid
' characters; and check for a root tag or a valid XML string.
Imports System.Xml

Namespace MIROVAN.UtilityLibrary
Public Class XMLFormatter

	''' <summary>
	''' asXMLDoc is Optional ByRef, so a value can be passed back through it; when the caller omits
	''' it, VB writes to a hidden temporary.
	''' </summary>
	Shared Function Indent(ByVal xml As String, Optional ByRef asXMLDoc As Boolean = False) As String
		Return Nothing
	End Function

	Shared Function Indent(ByVal xmlDoc As XmlDocument, Optional ByRef asXMLDoc As Boolean = False) As String
		Return Nothing
	End Function

	Shared Function Format(ByVal xml As String) As String
		Return Nothing
	End Function

	Shared Function Format(ByVal xmlDoc As XmlDocument) As String
		Return Nothing
	End Function

	Shared Function RemoveAllTags(ByVal xml As String, ByVal tag As String) As String
		Return Nothing
	End Function

	''' <summary>
	''' rootTag defaults to "root", the same default HasRootTags uses.
	''' </summary>
	Shared Function RemoveRootTags(ByVal xml As String, Optional ByVal rootTag As String = "root") As String
		Return Nothing
	End Function

	Shared Function HasRootTags(ByVal xml As String, Optional ByVal rootTag As String = "root") As Boolean
		Return Nothing
	End Function

	Shared Sub RemoveFirstNode(ByVal xmlDoc As XmlDocument, ByVal tag As String)

	End Sub

	Shared Function RemoveXMLAttributes(ByVal xml As String) As String
		Return Nothing
	End Function

	Shared Function RemoveXMLAttributes(ByVal xdoc As XDocument) As XDocument
		Return Nothing
	End Function

	Shared Function RemoveXMLNamespace(ByVal xml As String) As String
		Return Nothing
	End Function

	Shared Function RemoveXMLDeclaration(ByVal xml As String) As String
		Return Nothing
	End Function

	Shared Function RemoveXMLDeclaration(ByVal xml As XmlDocument) As XmlDocument
		Return Nothing
	End Function

	Shared Function RemoveAllNamespaces(ByVal xElem As XElement) As XElement
		Return Nothing
	End Function

	Shared Function RemoveInvalidXmlChars(ByVal xml As String) As String
		Return Nothing
	End Function

	Shared Function IsValidXmlString(ByVal xml As String) As Boolean
		Return Nothing
	End Function

End Class
End Namespace
