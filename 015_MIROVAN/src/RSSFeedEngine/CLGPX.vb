Imports MIROVAN
Imports System.Xml

Namespace RSSFeedEngine
    ''' <summary>
    ''' AttributeUsage allows this and the following attributes on properties only; applying them to
    ''' a class or field does not compile. AllowMultiple is not set, so each property takes at most
    ''' one of each.
    ''' </summary>
    <AttributeUsage(System.AttributeTargets.Property)> Public Class SizeAttribute
        Inherits Attribute
        Private _size As Size

        Public Sub New()
        End Sub

        Public Sub New(ByVal Width As Integer, ByVal Height As Integer)

        End Sub

        Public ReadOnly Property Size() As Size
            Get

            End Get
        End Property

    End Class

    <AttributeUsage(System.AttributeTargets.Property)> Public Class TitleAttribute
        Inherits Attribute
        Private _text As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)

        End Sub

        Public ReadOnly Property Text() As String
            Get

            End Get
        End Property

    End Class

    <AttributeUsage(System.AttributeTargets.Property)> Public Class BaseNameAttribute
        Inherits Attribute
        Private _text As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)

        End Sub

        Public ReadOnly Property Text() As String
            Get

            End Get
        End Property

    End Class

    <AttributeUsage(System.AttributeTargets.Property)> Public Class ItemNameAttribute
        Inherits Attribute
        Private _text As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String)

        End Sub

        Public ReadOnly Property Text() As String
            Get

            End Get
        End Property

    End Class

    <AttributeUsage(System.AttributeTargets.Property)> Public Class TypeAttribute
        Inherits Attribute
        Private _type As Type

        Public Sub New()
        End Sub

        Public Sub New(ByVal Type As Type)

        End Sub

        Public ReadOnly Property Type() As Type
            Get

            End Get
        End Property

    End Class

    Public Class Singleton(Of T As Class)
        ''' <summary>
        ''' Shared per closed generic type: Singleton(Of A) and Singleton(Of B) hold separate
        ''' instances. The Class constraint limits T to reference types.
        ''' </summary>
        Private Shared _instance As T

        Public Sub New()
        End Sub

        Public Shared ReadOnly Property Instance() As T
            Get

            End Get
        End Property

        Private Shared Function CreateInstance() As T

        End Function
    End Class

    Public Class XMLFormatter
        ''' <summary>
        ''' Indents the node(s) contained in xml.
        ''' </summary>
        Public Overloads Shared Function Indent(ByVal xml As String, Optional ByRef isXML As Boolean = False) As String

        End Function

        Public Overloads Shared Function Indent(ByVal xml As System.Xml.XmlDocument, Optional ByRef isXML As Boolean = False) As String

        End Function

        Public Overloads Shared Function Format(ByVal xml As String) As String

        End Function

        Public Overloads Shared Function Format(ByVal xml As System.Xml.XmlDocument) As String

        End Function

        Public Shared Function RemoveAllTags(ByVal strText As String, ByVal TagName As String) As String

        End Function

        ''' <summary>Removes the root tags from an XML document.</summary>
        ''' <param name="strText">The XML document to process.</param>
        ''' <param name="RootTags">The root tags to remove.</param>
        Public Shared Function RemoveRootTags(ByVal strText As String, Optional ByVal RootTags As String = "root") As String

        End Function

        Public Shared Function HasRootTags(ByVal strText As String, Optional ByVal RootNodes As String = "root") As Boolean

        End Function

        ''' <summary>Removes  the root XML node from an XML document</summary>
        ''' <param name="Doc">The XML document to modify.</param>
        ''' <param name="NodesToRemove">The tag/node to remove.</param>
        Public Shared Sub RemoveFirstNode(ByVal Doc As XmlDocument, ByVal NodesToRemove As String)

        End Sub

        ''' <summary>Remove xml attributes from all tags in the document.</summary>
        ''' <param name="strText">The XML document to remove all attributes from.</param>
        Public Shared Function RemoveXMLAttributes(ByVal strText As String) As String

        End Function

        ''' <summary>Remove xml attributes from all tags in the document.</summary>
        ''' <param name="Doc">The XDocument to remove all attributes from.</param>
        Public Shared Function RemoveXMLAttributes(ByVal Doc As XDocument) As XDocument

        End Function

        ''' <summary>Removes the  XML namespace from an XML document</summary>
        ''' <param name="xml">The XML document to remove theXML namespace from.</param>
        Public Shared Function RemoveXMLNamespace(ByVal xml As String) As String

        End Function

        ''' <summary>Removes the standard XML Declaration from an XML document.</summary>
        ''' <param name="Xml">The XML document to remove the XML declarations from.</param>
        Public Overloads Shared Function RemoveXMLDeclaration(ByVal xml As String) As String

        End Function

        Public Overloads Shared Function RemoveXMLDeclaration(ByVal Doc As XmlDocument) As XmlDocument

        End Function

        Public Shared Function RemoveAllNamespaces(ByVal e As XElement) As XElement
            ' Rebuilds the element under its local name, recursing into child elements and copying
            ' text, comment and CDATA nodes as they are. Nodes that already have a parent are
            ' cloned by XElement, so the input tree is left unchanged. Namespace declarations are
            ' dropped and other attributes are recreated by local name, so two attributes
            ' differing only by namespace, e.g. a:id and b:id, collide and XElement throws on the
            ' duplicate. When there are no attributes, Nothing is passed, and XElement ignores it
            ' as content.
            Return New XElement(e.Name.LocalName, (From n In e.Nodes() Select If(TypeOf (n) Is XElement, RemoveAllNamespaces(n), n)),
            DirectCast(IIf((e.HasAttributes = False), Nothing, (From a In e.Attributes() Where (Not a.IsNamespaceDeclaration) Select If(a.Name.Namespace Is Nothing, a, New XAttribute(a.Name.LocalName, a.Value)))), Object))
        End Function

        Public Shared Function RemoveInvalidXmlChars(ByVal txt As String) As String
            ' Strips hexadecimal character references from &#x0; to &#x1F;, which would fail when
            ' the text is parsed. This also removes the tab, line feed and carriage return
            ' references. Decimal forms such as &#1; and an uppercase &#X are not matched. A null
            ' txt throws here.
            txt = System.Text.RegularExpressions.Regex.Replace(txt, "&#x[0-1]?[0-9A-Fa-f];", String.Empty)
            ' XmlConvert.IsXmlChar tests one UTF-16 unit at a time, so a valid surrogate pair, such
            ' as an emoji, is kept as a pair; control characters and lone surrogate halves are dropped.
            Dim sb As New System.Text.StringBuilder(txt.Length)
            For i As Integer = 0 To txt.Length - 1
                If XmlConvert.IsXmlChar(txt(i)) Then
                    sb.Append(txt(i))
                ElseIf i + 1 < txt.Length AndAlso XmlConvert.IsXmlSurrogatePair(txt(i + 1), txt(i)) Then
                    sb.Append(txt(i)).Append(txt(i + 1))
                    i += 1
                End If
            Next
            Return sb.ToString()
        End Function
        Public Shared Function IsValidXmlString(ByVal txt As String) As Boolean
            Try
                ' Checks raw characters only, so escaped text like "&#x1;" passes. Valid surrogate
                ' pairs are accepted. An empty string is valid.
                System.Xml.XmlConvert.VerifyXmlChars(txt)
                Return True
            Catch
                ' The bare Catch also turns the ArgumentNullException for a null txt into False.
                Return False
            End Try
        End Function
    End Class

    Public Class XPath
        ''' <summary>
        ''' The default mode to use for string comparison in XPaths.
        ''' </summary>
        Public Shared Property CompareMethod As Microsoft.VisualBasic.CompareMethod

        Shared Sub New()
            ' Runs before the first use of any shared member of XPath, so comparisons default to
            ' case-insensitive Text. The property is shared, so assigning it later changes the
            ' mode for every caller in the process.
            CompareMethod = Microsoft.VisualBasic.CompareMethod.Text
        End Sub

        Public Shared Function GetCData(ByVal text As String) As String

        End Function

        ''' <summary>
        ''' Gets a value indicating whether a node exists or not.
        ''' </summary>
        Public Shared Function NodeExists(ByVal node As XmlNode, ByVal ParamArray NodeNames() As String) As Boolean

        End Function

        ''' <summary>Checks to see if an attribute exists.</summary>
        Public Shared Function AttributeExists(ByVal attrib As XmlAttribute, ByVal ParamArray AttributeNames As String()) As Boolean

        End Function

        Public Shared Function GetNodeItem(ByVal root As XmlNode, ByVal ParamArray NodeNames As String()) As XmlNode

        End Function

        Public Shared Function GetNode(ByVal root As XmlNode, ByVal ParamArray NodeNames() As String) As XmlNode

        End Function

        Public Shared Function GetNodeText(ByVal root As XmlNode, ByVal ParamArray NodeNames() As String) As String

        End Function

        Public Shared Function GetNodeItemText(ByVal root As XmlNode, ByRef result As String, ByVal ParamArray NodeNames() As String) As Boolean

        End Function

        Public Shared Function GetNodeXML(ByVal root As XmlNode, ByVal ParamArray NodeNames() As String) As String

        End Function

        Public Shared Function GetNodeItemXML(ByVal root As XmlNode, ByVal ParamArray NodeNames As String()) As String

        End Function

        Public Shared Function GetEmailName(ByVal root As XmlNode) As String

        End Function

        ''' <summary>
        ''' Executes a query and get a result. Use "CData" as a special selector.
        ''' </summary>
        ''' <param name="xml">The XML to excecute the query against.</param>
        ''' <param name="path">The XPath query to execute. Use "CData" as a special selector.</param>
        Public Shared Function Execute(ByVal xml As String, ByVal path As String) As String

        End Function

        Public Shared Function Evaluate(ByVal expression As System.Xml.XPath.XPathExpression, ByVal navigator As System.Xml.XPath.XPathNavigator,
            Optional ByVal xml As XmlDocument = Nothing, Optional ByVal compare As Boolean = False) As String

        End Function

        Private Shared Function GetText(ByVal value As Object) As String

        End Function

        ''' <summary>
        ''' Compares two string using the default CompareMethod.
        ''' </summary>
        Public Shared Function CompareText(ByVal ctext1 As String, ByVal ctext2 As String) As Boolean

        End Function

        Public Shared Function Validate(ByVal path As String) As Boolean

        End Function
    End Class

End Namespace

Namespace Global.CryptoHelpers
    Friend Class StringCipher
        Public Sub New()
        End Sub

        Public Shared Function Encrypt(ByVal text As Object, ByVal key As Object) As String

        End Function

        Public Shared Function Decrypt(ByVal text As Object, ByVal key As Object) As String

        End Function

        Public Class Rijndael
            Public Sub New()
            End Sub

            Public Shared Function Encrypt(ByVal text As Object, ByVal key As Object) As String

            End Function

            Public Shared Function Decrypt(ByVal text As Object, ByVal key As Object) As String

            End Function

            Private Shared Function CreateAlgorithm(ByVal key As Object) As System.Security.Cryptography.RijndaelManaged

            End Function
        End Class
    End Class
End Namespace
