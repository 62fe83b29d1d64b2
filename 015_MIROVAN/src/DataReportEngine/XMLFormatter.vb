' Shared helpers that parse XML text and return it re-indented, reduced to its text, or stripped
' of tags, attributes, namespaces or its declaration, plus two checks against the XML character
' rules. The string overloads parse first and pass the tree to the matching tree overload, so
' malformed input throws an XmlException from the parser. No shared state is kept.
Imports System
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports System.Linq

Namespace DataReportEngine

Public Class XMLFormatter

  Public Shared Function Indent(ByVal s As String, Optional ByRef ValidXML As Boolean = False) As String

    Dim aDoc As New XmlDocument
    ' With no resolver, external DTDs and entities are not fetched while loading.
    aDoc.XmlResolver = Nothing
    aDoc.LoadXml(s)
    Return Indent(aDoc, ValidXML)

  End Function
  ''' <summary>
  ''' Writes the node tree, markup included, through an indenting XmlTextWriter. ValidXML turns True
  ''' only after writing succeeds; if writing throws, it stays as passed.
  ''' </summary>
  Public Shared Function Indent(ByVal aDoc As XmlDocument, Optional ByRef ValidXML As Boolean = False) As String

    Dim sb As New StringBuilder()
    Dim stringWriter As StringWriter = New StringWriter(sb)
    Dim xmlTextWriter As XmlTextWriter = New XmlTextWriter(stringWriter)
    Try

      xmlTextWriter.Formatting = System.Xml.Formatting.Indented

      aDoc.WriteTo(xmlTextWriter)

      ' Write the XML into a formating XmlTextWriter

      Indent = sb.ToString
      ValidXML = True

    Finally

      xmlTextWriter.Close()

      stringWriter.Close()

    End Try

  End Function
  Public Shared Function Format(ByVal s As String) As String

    Dim aDoc As New XmlDocument
    aDoc.XmlResolver = Nothing
    aDoc.LoadXml(s)
    Return Format(aDoc)

  End Function
  Public Shared Function RemoveAllTags(ByVal XMLText As String, ByVal TagText As String) As String

    Dim aDoc As New XmlDocument
    aDoc.XmlResolver = Nothing
    aDoc.LoadXml(XMLText)
    Dim xPath As String = "//" + TagText
    Dim TagElements = aDoc.SelectNodes(xPath)
    For Each aElement In TagElements
      If aElement.ChildNodes.Count > 0 Then
        aElement.RemoveChild(aElement.ChildNodes(0))
      End If
      ' Each match is removed together with its whole subtree. Format then returns only the text
      ' that remains in the document.
      aElement.ParentNode.RemoveChild(aElement)

    Next

    Return Format(aDoc)

  End Function
  ''' <summary>
  ''' Only aDoc.InnerText is written, so markup vanishes and special characters are escaped:
  ''' &lt;a&gt;x&lt;b&gt;1 &amp;amp; 2&lt;/b&gt;&lt;/a&gt; gives "x1 &amp;amp; 2". If writing
  ''' throws, the raw InnerText is returned.
  ''' </summary>
  Public Shared Function Format(ByVal aDoc As XmlDocument) As String

    Dim sb As New StringBuilder()

    Dim stringWriter As StringWriter = New StringWriter(sb)

    Dim xmlTextWriter As XmlTextWriter = New XmlTextWriter(stringWriter)

    Try

      xmlTextWriter.Formatting = System.Xml.Formatting.Indented


      ' Write the XML into a formating XmlTextWriter

      xmlTextWriter.WriteString(aDoc.InnerText)

      Format = sb.ToString

    Catch

      Format = aDoc.InnerText ' Not valid XML

    Finally

      xmlTextWriter.Close()

      stringWriter.Close()

    End Try

  End Function
  Public Shared Function RemoveRootTags(ByVal XMLText As String, Optional ByVal RootTag As String = "root") As String

    Dim aDoc As XDocument = XDocument.Parse(XMLText)
    ' Descendants covers every depth, so a nested element also appears inside its parent's text.
    ' Example: <root><a>1</a><b>2</b></root> gives a and b, joined by a newline and wrapped again.
    ' The wrapper is always named root, whatever RootTag is.
    Dim elems = aDoc.Descendants().Where(Function(el) el.Name.LocalName <> RootTag)
    If elems.Count > 0 Then
      Return XDocument.Parse("<root>" + String.Join(Environment.NewLine, elems) + "</root>").ToString
    Else
      Return XMLText
    End If

  End Function
  Public Shared Function HasRootTags(ByVal XMLText As String, Optional ByVal RootTag As String = "root") As Boolean

    Dim aDoc As XDocument = XDocument.Parse(XMLText)
    Dim elems = aDoc.Descendants().Where(Function(el) el.Name.LocalName <> RootTag)

    Return elems.Count > 0

  End Function

  Public Shared Sub RemoveFirstNode(ByVal aDoc As XmlDocument, ByVal xPath As String)

    ' The XPath is relative to the document element, and only the first match is removed. If
    ' nothing matches, aNode is Nothing and the next line throws.
    Dim aNode As XmlNode = aDoc.DocumentElement.SelectSingleNode(xPath)
    aNode.ParentNode.RemoveChild(aNode)

  End Sub
  Public Shared Function RemoveXMLAttributes(ByVal s As String) As String

    Dim aDoc As XDocument = XDocument.Parse(s)
    Dim ResultDoc = RemoveXMLAttributes(aDoc)
    Return "<?xml version=""1.0"" encoding=""utf-8""?>" & ResultDoc.ToString

  End Function
  Public Shared Function RemoveXMLAttributes(ByVal xd As XDocument) As XDocument

    Return New XDocument( _
         RemoveAttributesInternal(xd.Root, True))

  End Function
  Public Shared Function RemoveXMLNamespace(ByVal XMLText As String) As String

    ' Only literal empty default-namespace declarations are cut from the re-serialized text;
    ' prefixed or non-empty xmlns attributes stay.
    Return XDocument.Parse(XMLText).ToString.Replace(" xmlns=""""", "")

  End Function
  Public Shared Function RemoveXMLDeclaration(ByVal XMLText As String) As String

    Dim xDoc As XmlDocument = New XmlDocument
    xDoc.XmlResolver = Nothing
    xDoc.LoadXml(XMLText)
    Return RemoveXMLDeclaration(xDoc).InnerXml

  End Function

  Public Shared Function RemoveXMLDeclaration(ByVal XMLDoc As XmlDocument) As XmlDocument

    Dim declaration As XmlDeclaration = TryCast(XMLDoc.FirstChild, XmlDeclaration)

    If Not (declaration Is Nothing) Then

      XMLDoc.RemoveChild(declaration)

    End If
    Return XMLDoc

  End Function
  Shared Function RemoveAllNamespaces(e As XElement) As XElement

    ' Leaves keep their value and their non-declaration attributes, under local names. Elements
    ' with children keep only their rebuilt child elements. Example: <p:a xmlns:p="u"
    ' k="1"><p:b>t</p:b></p:a> becomes <a><b>t</b></a>.
    If Not e.HasElements Then
      Dim xe As XElement = New XElement(e.Name.LocalName)
      xe.Value = e.Value
      For Each Attr In e.Attributes().Where(Function(an) Not an.IsNamespaceDeclaration)
        xe.Add(New XAttribute(Attr.Name.LocalName, Attr.Value))
      Next
      Return xe
    End If
    Return New XElement(e.Name.LocalName, e.Elements.Select(Function(el) RemoveAllNamespaces(el)))

  End Function
  Public Shared Function RemoveInvalidXmlChars(ByVal text As String) As String
    If String.IsNullOrEmpty(text) Then Return ""
    ' From xml spec valid chars:
    ' #x9 | #xA | #xD | [#x20-#xD7FF] | [#xE000-#xFFFD] | [#x10000-#x10FFFF]    
    ' any Unicode character, excluding the surrogate blocks, FFFE, and FFFF.
    Dim sb As New StringBuilder(text.Length)
    ' Characters outside the XML ranges are dropped unless they start a valid surrogate pair. A
    ' pair is copied whole, and i += 1 skips its low half. Example: "a" + U+0001 + "b" gives "ab".
    For i As Integer = 0 To text.Length - 1
      If XmlConvert.IsXmlChar(text(i)) Then
        sb.Append(text(i))
      ElseIf i + 1 < text.Length AndAlso XmlConvert.IsXmlSurrogatePair(text(i + 1), text(i)) Then
        sb.Append(text(i)).Append(text(i + 1))
        i += 1
      End If
    Next
    Return sb.ToString()
  End Function
  Public Shared Function IsValidXmlString(ByVal text As String) As Boolean
    Try
      If text Is String.Empty Then Return False
      XmlConvert.VerifyXmlChars(text)
      Return True
    Catch
      Return False
    End Try
  End Function

  Private Shared Function RemoveAttributesInternal(ByVal xe As XElement, ByVal topLevel As Boolean) As XElement


    ' Elements without child elements come back unchanged. Any other element is rebuilt: at the
    ' top level only attributes whose text starts with "xmlns" survive, deeper elements lose all
    ' attributes, and text mixed in with child elements is dropped. Example: <r xmlns="u" a="1"><c
    ' b="2"><d e="3"/></c></r> gives <r xmlns="u"><c><d e="3" /></c></r>.
    Return If(Not xe.HasElements, xe, New XElement(xe.Name _
      , If(topLevel, xe.Attributes().Where(Function(xa) xa.ToString.StartsWith("xmlns")), Nothing), xe.Elements().[Select](Function(el) RemoveAttributesInternal(el, False))))

  End Function

End Class
End Namespace
