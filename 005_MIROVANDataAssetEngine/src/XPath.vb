' Static helpers read XmlDocument and XmlElement content by a path given as separate name parts,
' which are joined with '/' into an XPath expression. They also evaluate compiled XPath
' expressions, check XPath syntax, compare text and pull a regex capture. GetNodeItem is the
' lookup behind NodeExists, GetNodeText, GetNodeItemText, GetNodeXML, GetNodeItemXML and
' GetEmailName, so its rule that a node outside any document yields Nothing applies to all of
' them. GetNode instead tries a tag-name search first. The shared CompareMethod set in the static
' constructor governs every CompareText call.
Imports System.ComponentModel

Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports System.Text.RegularExpressions

<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class XPath

    Shared Sub New()
        LicenseManager.Validate(GetType(XPath))
        ' Text comparison makes CompareText ignore case by default, e.g. 'Name' equals 'NAME';
        ' setting Binary makes it exact.
        XPath.CompareMethod = Microsoft.VisualBasic.CompareMethod.Text
    End Sub

    Public Shared Property CompareMethod As CompareMethod


    Public Shared Function GetCData(ByVal Input As String) As String
        ' The writer wraps the input in a CDATA section, e.g. 'a<b' becomes '<![CDATA[a<b]]>', so
        ' markup characters stay unescaped.
        Dim Tempstr As New StringWriter()
        Dim xw As New XmlTextWriter(Tempstr)
        xw.WriteCData(Input)
        xw.Flush()

        Dim transformed As String = Tempstr.ToString()
        Tempstr.Flush()
        xw.Close()

        Return transformed
    End Function

    ''' <summary>
    ''' Nodes without an owner document count as missing; an XmlDocument itself has none and is
    ''' searched as it is.
    ''' </summary>
    Public Shared Function NodeExists(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As Boolean
        If Node Is Nothing Then Return False
        If Node.OwnerDocument Is Nothing AndAlso Not TypeOf Node Is XmlDocument Then Return False

        Dim NewNode As XmlNode = GetNodeItem(Node, NodeNames)
        If NewNode Is Nothing Then Return False
        Return True
    End Function

    Public Shared Function AttributeExists(ByVal Attribute As XmlAttribute, ByVal ParamArray AttributeNames() As String) As Boolean

        Dim NodeKey As String = ""
        Dim AttrExists As Boolean = True
        For Each sNode As String In AttributeNames
            NodeKey &= IIf(NodeKey = "", "", "/") & sNode
        Next

        ' The joined path is evaluated from the attribute itself, in parentheses, and is True when
        ' at least one node matches; Attribute must not be Nothing, as nothing checks it before
        ' SelectNodes.
        AttrExists = AttrExists AndAlso (Not Attribute.SelectNodes("(" & NodeKey & ")").Count = 0)

        Return AttrExists
    End Function

    Public Shared Function GetNodeItem(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As XmlNode
        If Node Is Nothing Then Return Nothing
        If Node.OwnerDocument Is Nothing AndAlso Not TypeOf Node Is XmlDocument Then Return Nothing

        Dim sNode As String = ""
        For Each s As String In NodeNames
            ' Names join into a relative path, e.g. ('Order','Id') gives 'Order/Id', and the first
            ' match under Node is returned, or Nothing.
            sNode &= IIf(sNode = "", "", "/") & s
        Next
        Return Node.SelectSingleNode(sNode)

    End Function

    Public Shared Function GetNode(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As XmlNode
        If Node Is Nothing Then Return Nothing
        If Node.OwnerDocument Is Nothing AndAlso Not TypeOf Node Is XmlDocument Then Return Nothing

        Dim NodeKey As String = ""
        For Each sNode As String In NodeNames
            NodeKey &= IIf(NodeKey = "", "", "/") & sNode
        Next

        ' For an element, the joined key is first tried as a literal tag name among all
        ' descendants, so 'Id' finds the first Id at any depth; a key like 'a/b' matches no tag
        ' name and falls through to the XPath lookup.
        If TypeOf Node Is XmlElement Then
            If (Not CType(Node, XmlElement).GetElementsByTagName(NodeKey) Is Nothing) AndAlso
                CType(Node, XmlElement).GetElementsByTagName(NodeKey).Count > 0 Then

                Return CType(Node, XmlElement).GetElementsByTagName(NodeKey)(0)

            ElseIf (Not Node.SelectSingleNode("(" & NodeKey & ")") Is Nothing) Then
                Return Node.SelectSingleNode("(" & NodeKey & ")")

            Else
                Return Nothing
            End If

        ElseIf TypeOf Node Is XmlDocument Then
            Dim XMLTXT As String = CType(Node, XmlDocument).DocumentElement.InnerXml
            If (Not CType(Node, XmlDocument).DocumentElement.GetElementsByTagName(NodeKey) Is Nothing) AndAlso
                CType(Node, XmlDocument).DocumentElement.GetElementsByTagName(NodeKey).Count > 0 Then

                Return CType(Node, XmlDocument).DocumentElement.GetElementsByTagName(NodeKey)(0)

            ElseIf (Not Node.SelectSingleNode("(" & NodeKey & ")") Is Nothing) Then
                Return Node.SelectSingleNode("(" & NodeKey & ")")

            Else
                Return Nothing
            End If

        Else
            Return Node.SelectSingleNode("(" & NodeKey & ")")


        End If

        Return Nothing


    End Function

    Public Shared Function GetNodeText(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As String

        Dim NodeItem As XmlNode = GetNodeItem(Node, NodeNames)
        If NodeItem Is Nothing Then Return Nothing

        Select Case NodeItem.NodeType
            Case XmlNodeType.CDATA
                Return NodeItem.InnerText

            Case XmlNodeType.Element
                If (NodeItem.HasChildNodes) Then
                    For Each c As XmlNode In NodeItem.ChildNodes
                        ' An element with children gives its first CDATA child's text, e.g. <n>
                        ' <![CDATA[x]]></n> gives 'x' without the space; with no CDATA child the
                        ' whole InnerText is used.
                        If c.NodeType = XmlNodeType.CDATA Then Return c.InnerText
                    Next
                Else
                    Return NodeItem.InnerText
                End If

                Return NodeItem.InnerText

            Case Else

                Return NodeItem.InnerText

        End Select

        Return Nothing
    End Function

    Public Shared Function GetNodeItemText(ByVal Node As XmlNode, ByRef Value As String, ByVal ParamArray NodeNames() As String) As Boolean
        Value = XPath.GetNodeText(Node, NodeNames)
        ' Nothing from GetNodeText means the path was missing; an existing empty node gives empty
        ' text and still returns True.
        If Value Is Nothing Then
            Return False
        End If

        Return True
    End Function

    Public Shared Function GetNodeXML(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As String
        Dim item As XmlNode = GetNodeItem(Node, NodeNames)
        ' A missing path gives empty text, unlike GetNodeText's Nothing; InnerXml leaves out the
        ' node's own tags.
        If (item Is Nothing) Then Return ""
        If (item.InnerXml Is Nothing) Then Return ""

        Return item.InnerXml
    End Function

    Public Shared Function GetNodeItemXML(ByVal Node As XmlNode, ByVal ParamArray NodeNames() As String) As String
        ' The node item itself as XML; empty text when the path is missing.
        Dim XMLNode As XmlNode = GetNodeItem(Node, NodeNames)
        If XMLNode Is Nothing Then Return ""

        Return XMLNode.OuterXml
    End Function

    Public Shared Function GetEmailName(ByVal Node As XmlNode) As String
        ' Concatenation treats Nothing as empty, so FN 'Ann' and N 'Lee' give 'Ann Lee', and both
        ' missing give a single space.
        Return GetNodeText(Node, "FN") & " " & GetNodeText(Node, "N")
    End Function

    Public Shared Function Execute(ByVal XPath As String, ByVal Template As String) As String
        Dim Parser As System.Text.RegularExpressions.Match = Regex.Match(Template, XPath)
        Dim mCapture As System.Text.RegularExpressions.Capture = Nothing

        ' The text the pattern captures last (its whole match where it has no group).
        If Not Parser.Success Then Return ""
        ' Group 0 is the whole match, so Groups.Count is at least 1; e.g. the pattern 'id=(\d+)'
        ' on 'id=42' gives '42'.
        mCapture = Parser.Groups(Parser.Groups.Count - 1)
        Return mCapture.Value
    End Function

    Public Shared Function Evaluate(ByVal Expression As XPathExpression, ByVal Navigator As XPathNavigator, Optional ByVal Document As XmlDocument = Nothing,
                                    Optional ByVal ReturnAsXml As Boolean = False) As String

        If Expression Is Nothing Then Return Nothing
        If Navigator Is Nothing Then Return Nothing

        ' With ReturnAsXml a node set keeps its markup; otherwise OutputAs reduces it to its text
        ' values.
        If (ReturnAsXml = True) Then
            ' A node set comes back as the nodes' XML, one after another.
            Dim Tis As Object = Navigator.Evaluate(Expression)
            If Not TypeOf Tis Is XPathNodeIterator Then Return XPath.OutputAs(Tis)
            Return String.Join("", CType(Tis, XPathNodeIterator).Cast(Of XPathNavigator).Select(Function(x As XPathNavigator) x.OuterXml))
        Else
            Return XPath.OutputAs(Navigator.Evaluate(Expression))
        End If
    End Function

    Private Shared Function OutputAs(ByVal Value As Object) As String
        If TypeOf Value Is XmlNodeList Then
            Dim n As XmlNodeList = CType(Value, XmlNodeList)

            Return String.Join("", n.Cast(Of XmlNode).Select(Function(x As XmlNode) x.OuterXml))

        End If
        ' A node set from a navigator gives its nodes' text, one a line.
        If TypeOf Value Is XPathNodeIterator Then
            Return String.Join(vbLf, CType(Value, XPathNodeIterator).Cast(Of XPathNavigator).Select(Function(x As XPathNavigator) x.Value))
        End If

        ' Scalar results go through XmlConvert, so a boolean gives 'true' or 'false' and a number
        ' such as 2.5 gives '2.5' whatever the current culture.
        Return Xml.XmlConvert.ToString(Value)

    End Function

    Public Shared Function CompareText(ByVal Text1 As String, ByVal Text2 As String) As Boolean
        ' StrComp returns 0 for equal text; Nothing counts as empty, so Nothing equals "".
        Return (StrComp(Text1, Text2, XPath.CompareMethod) = 0)
    End Function


    Public Shared Function Validate(ByVal XPath As String) As Boolean

        ' True when the expression compiles.
        Try
            ' Either caught exception counts as invalid; any other exception reaches the caller.
            XPathExpression.Compile(XPath)
        Catch ex As XPathException
            Return False
        Catch ex As ArgumentException
            Return False
        End Try
        Return True
    End Function

End Class
