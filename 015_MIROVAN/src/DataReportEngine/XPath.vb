' Shared helpers that walk an XmlNode tree by a sequence of names or XPath steps and read what
' they find. They return text or outer XML with a CDATA wrapper stripped, answer existence checks,
' and build an underscore-joined name from person fields. NodeExists, AttributeExists and
' GetNodeItemXML go through GetNodeItem, which walks element steps with GetNode and applies a
' trailing "@" step itself; GetNodeText, GetNodeXML and GetEmailName go through GetNode. Evaluate
' turns an XPath result into text, and CompareText compares under the shared CompareMethod.
Imports Microsoft.VisualBasic
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Web
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
  Public Class XPath
    ''' <summary>
    ''' Process-wide setting used by CompareText. The default, Text, compares case-insensitively, so
    ''' CompareText("abc", "ABC") is True.
    ''' </summary>
    Public Shared Property CompareMethod() As CompareMethod = Microsoft.VisualBasic.CompareMethod.Text


#Region " Methods "

    Public Shared Function GetCData(ByVal s As String) As String

      If s.StartsWith("<![CDATA[") Then

        ' 9 is the length of "<![CDATA[" and 12 adds the closing "]]>". Example: "<![CDATA[hi]]>"
        ' (14 chars) gives Substring(9, 2) = "hi".
        Return s.Substring(9, s.Length - 12)

      Else

        Return s

      End If


    End Function

    Public Shared Function NodeExists( _
     ByVal node As XmlNode, _
     ByVal ParamArray NodeNames() As String) _
     As Boolean
      ' With no names, the answer depends only on the node: Nothing gives False and any other node
      ' gives True. Otherwise a node exists when GetNodeItem finds one.
      If node Is Nothing AndAlso (NodeNames Is Nothing OrElse NodeNames.Length = 0) Then
        Return False
      ElseIf NodeNames Is Nothing OrElse NodeNames.Length = 0 Then
        Return True
      Else
        If GetNodeItem(node, NodeNames) Is Nothing Then
          Return False
        Else
          Return True
        End If
      End If
    End Function
    Public Shared Function AttributeExists( _
     ByVal node As XmlAttribute, _
     ByVal ParamArray AttributeNames() As String) _
     As Boolean
      ' Same rules as NodeExists, starting from an attribute node.
      If node Is Nothing AndAlso (AttributeNames Is Nothing OrElse AttributeNames.Length = 0) Then
        Return False
      ElseIf AttributeNames Is Nothing OrElse AttributeNames.Length = 0 Then
        Return True
      Else
        If GetNodeItem(node, AttributeNames) Is Nothing Then
          Return False
        Else
          Return True
        End If
      End If
    End Function

    Public Shared Function GetNodeItem( _
     ByVal node As XmlNode, _
     ByVal ParamArray NodeNames() As String) _
     As XmlNode

      If node Is Nothing Then

        Return Nothing

      ElseIf NodeNames Is Nothing OrElse NodeNames.Length = 0 Then

        Return node

      Else

        Dim s As String = NodeNames(NodeNames.Length - 1)
        ' A trailing "@" step is applied after the earlier names are walked one GetNode call at a
        ' time. Example: ("Order", "@id") finds Order, then selects its id attribute; "@." returns
        ' the element reached.
        If s.StartsWith("@") Then

          Dim n As XmlNode = node
          Dim i As Integer

          For i = 0 To NodeNames.Length - 2
            n = GetNode(n, NodeNames(i))
            If n Is Nothing Then
              Return Nothing
            End If
          Next

          If s = "@." Then

            Return n

          Else

            Return n.SelectSingleNode(s)

          End If
        Else
          Dim n As XmlNode = node
          For i As Integer = 0 To NodeNames.Length - 1
            n = GetNode(n, NodeNames(i))
            If n Is Nothing Then
              Return Nothing
            End If
          Next
          Return n
        End If

      End If

    End Function

    ''' <summary>
    ''' Once names are given, an XmlDocument is replaced by its document element; any other node is
    ''' searched from itself.
    ''' </summary>
    Public Shared Function GetNode( _
     ByVal node As XmlNode, _
     ByVal ParamArray NodeNames() As String) _
     As XmlNode

      If node Is Nothing Then

        Return Nothing

      ElseIf NodeNames Is Nothing OrElse NodeNames.Length = 0 Then

        Return node

      Else

        Dim s As String = NodeNames(NodeNames.Length - 1)
        s = XMLFormatter.RemoveXMLNamespace(s)
        If TypeOf node Is XmlDocument Then node = CType(node, XmlDocument).DocumentElement

        ' The last name is selected from the starting element first. The earlier names are then
        ' applied below it, each using prefixes from the current node's xmlns: attributes. Finally
        ' the last name is selected again below the result, so a single name "a" finds a/a.
        Dim n As XmlNode = node.SelectSingleNode(s)
        Dim i As Integer

        For i = 0 To NodeNames.Length - 2

          If n Is Nothing Then
            Return Nothing
          Else
            ' The manager is rebuilt at each step from the current node's own xmlns: attributes,
            ' so a prefix resolves only when it is declared on that node, not on an ancestor.
            Dim nm As XmlNamespaceManager = New XmlNamespaceManager(node.OwnerDocument.NameTable)
            For Each ab In n.Attributes
              If ab.Name.StartsWith("xmlns:") Then
                nm.AddNamespace(ab.Name.Replace("xmlns:", ""), ab.Value)
              End If
            Next
            n = n.SelectSingleNode(NodeNames(i), nm)
          End If

        Next

        If n Is Nothing Then Return Nothing

        If XMLFormatter.RemoveXMLNamespace(s).Length > 0 Then
          If Not String.IsNullOrEmpty(node.OwnerDocument.DocumentElement.NamespaceURI) Then
            Dim nm As XmlNamespaceManager = New XmlNamespaceManager(node.OwnerDocument.NameTable)
            nm.AddNamespace("ns2", node.OwnerDocument.DocumentElement.NamespaceURI)
            ' When the document element has a namespace, attribute tests get the ns2 prefix bound
            ' to that URI, e.g. "Item[@code='1']" becomes "Item[@ns2:code='1']". Tests on xmlns:
            ' attributes and "/@" steps are put back without it.
            s = s.Replace("[@", "[@ns2:").Replace("[ns2:and @", "[ns2:and @ns2:").Replace("()","()ns2:")
            s = s.Replace("[@ns2:xmlns:", "[@xmlns:")
            s = s.Replace("/@ns2:", "/@")
            Return n.SelectSingleNode(s, nm)
          End If
        End If

        Return n.SelectSingleNode(s)

      End If
    End Function

    Public Shared Function GetNodeText( _
     ByVal node As XmlNode, _
     ByVal ParamArray NodeNames() As String) _
     As String

      Dim n As XmlNode = GetNode(node, NodeNames)
      If n Is Nothing Then Return ""
      Dim s As String = n.InnerText

      ' InnerText already unwraps real CDATA sections, so these branches strip wrapper text that
      ' is itself part of the content. Example: "<![CDATA[abc]]" (14 chars) takes the second
      ' branch, and Substring(9, 3) = "abc".
      If n.ChildNodes IsNot Nothing AndAlso s IsNot Nothing AndAlso s.Length > 15 AndAlso s.StartsWith("<![CDATA[") AndAlso
        s.EndsWith("]]""") Then

        Return s.Substring(9, s.Length - 12)
      ElseIf s.Length > 5 AndAlso s.StartsWith("<![CDATA[") AndAlso
        s.EndsWith("]]") Then
        Return s.Substring(9, s.Length - 11)
      Else
        Return s
      End If

    End Function

    Public Shared Function GetNodeItemText( _
     ByVal node As XmlNode, _
   ByRef s As String, _
   ByVal ParamArray NodeNames() As String) _
   As Boolean

      ' s receives the node's text, or "" when nothing is found; the result is True in every case.
      s = GetNodeText(node, NodeNames)
      Return True
    End Function

    Public Shared Function GetNodeXML( _
     ByVal node As XmlNode, _
     ByVal ParamArray NodeNames() As String) _
     As String

      Dim n As XmlNode = GetNode(node, NodeNames)
      If n Is Nothing Then Return ""
      ' For a CDATA node, OuterXml is the full "<![CDATA[...]]>" text, which GetCData unwraps. XML
      ' that does not start with "<![CDATA[" comes back unchanged.
      Return GetCData(n.OuterXml)

    End Function

    Public Shared Function GetNodeItemXML( _
     ByVal node As XmlNode, _
     ParamArray NodeNames() As String) _
     As String

      Dim n As XmlNode = GetNodeItem(node, NodeNames)
      If n Is Nothing Then Return ""
      Return GetCData(n.OuterXml)

    End Function
    Public Shared Function GetEmailName( _
     ByVal node As XmlNode) _
     As String

      ' GUID and FirstName are joined with no separator, and an underscore follows only if either
      ' is non-empty. Spaces and : / \ ? * ; & then become underscores. Example: GUID "",
      ' FirstName "Ann Lee" and LastName "O/Neil" give "Ann_Lee_O_Neil".
      Dim s As String = GetNodeText(node, "GUID") & _
        GetNodeText(node, "FirstName")
      If s.Length > 0 Then s &= "_"
      s &= GetNodeText(node, "LastName")
      s = s.Replace(" ", "_")
      s = s.Replace(":", "_")
      s = s.Replace("/", "_")
      s = s.Replace("\", "_")
      s = s.Replace("?", "_")
      s = s.Replace("*", "_")
      s = s.Replace(";", "_")
      s = s.Replace("&", "_")

      Return s

    End Function

    Public Shared Function Execute(ByVal ExpressionString As String, ByVal SourceString As String) As String

      Return ""

    End Function
    Public Shared Function Evaluate(ByVal e As XPathExpression, ByVal p As XPathNavigator, Optional ByVal aDocument As XmlDocument = Nothing, Optional ByVal IsValid As Boolean = False) As String

      Dim o As Object = Nothing
      ' XPathNavigator.Evaluate returns a Double, String, Boolean or XPathNodeIterator.
      o = p.Evaluate(e)
      If o Is Nothing Then Return ""

      Return GetResultText(o)

    End Function
    Private Shared Function GetResultText(ByVal o) As String

      ' Only the first node of a node set counts, as its InnerXml, and an empty set gives "".
      ' Other results use ToString, so count() of three nodes gives "3" and a true test gives
      ' "True".
      Select Case True
        Case TypeOf o Is XPathNodeIterator
          o = CType(o, XPathNodeIterator)
          ' Compare the first node only
          ' Are there any more nodes?
          If o.MoveNext Then
            Return GetResultText(o.Current.InnerXml)
          End If

        Case Else
          Return o.ToString

      End Select

      Return ""

    End Function
    Public Shared Function CompareText(ByVal s1 As String, ByVal s2 As String) As Boolean

      Return StrComp(s1, s2, CompareMethod) = 0

    End Function
    Public Shared Function Validate(ByVal s As String) As Boolean

      ' Checks well-formedness only, loading without a resolver. Any exception, malformed text
      ' included, gives False.
      Try

        Dim aDoc As XmlDocument = New XmlDocument
        aDoc.XmlResolver = Nothing
        aDoc.LoadXml(s)
        Return True

      Catch
        Return False
      End Try

    End Function
#End Region

  End Class
End Namespace
