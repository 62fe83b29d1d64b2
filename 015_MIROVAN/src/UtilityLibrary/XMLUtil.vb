' Supplies shared XML helpers plus an XSL tag descriptor. XSLTag holds a tag's name, tooltip,
' permitted parent tags, attribute list and whether content is allowed, with twelve constructor
' overloads over those fields. XMLFormatter works on XML given as a string, XmlDocument, XDocument
' or XElement, and XMLSchemas returns XSD text for an object, a DataSet or an XML string. XPath
' offers node lookup and XPath evaluation next to one process-wide CompareMethod setting.
Imports System.Xml
Imports System.Xml.Linq

#Disable Warning IDE1006 ' Naming Styles

Namespace UtilityLibrary

    ''' <summary>
    ''' Every property is auto-implemented and publicly settable, so a caller can fill or change
    ''' them after construction; ValidParentTags is an array while the constructors take parentTags
    ''' as one String.
    ''' </summary>
    Public Class XSLTag

        Public Property ValidParentTags As String()
        Public Property TagName As String
        Public Property ToolTip As String
        Public Property Attributes As List(Of XSLAttribute)
        Public Property AllowsContent As Boolean

        ''' <summary>
        ''' Overloads are told apart by parameter types in order: after the name, a String second
        ''' argument is the tooltip and a List(Of XSLAttribute) is attrs.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal tooltip As String, ByVal parentTags As String)
        End Sub

        Public Sub New(ByVal name As String, ByVal tooltip As String, ByVal parentTags As String, ByVal allowsContent As Boolean)
        End Sub

        Public Sub New(ByVal name As String, ByVal tooltip As String)
        End Sub

        Public Sub New(ByVal name As String, ByVal tooltip As String, ByVal allowsContent As Boolean)
        End Sub

        Public Sub New(ByVal name As String)
        End Sub

        Public Sub New(ByVal name As String, ByVal allowsContent As Boolean)
        End Sub

        Public Sub New(ByVal name As String, ByVal attrs As List(Of XSLAttribute))
        End Sub

        Public Sub New(ByVal name As String, ByVal attrs As List(Of XSLAttribute), ByVal allowsContent As Boolean)
        End Sub

        Public Sub New(ByVal name As String, ByVal attrs As List(Of XSLAttribute), ByVal tooltip As String)
        End Sub

        Public Sub New(ByVal name As String, ByVal attrs As List(Of XSLAttribute), ByVal tooltip As String, ByVal allowsContent As Boolean)
        End Sub

        Public Sub New(ByVal name As String, ByVal tooltip As String, ByVal parentTags As String, ByVal attrs As List(Of XSLAttribute))
        End Sub

        Public Sub New(ByVal name As String, ByVal tooltip As String, ByVal parentTags As String, ByVal attrs As List(Of XSLAttribute), ByVal allowsContent As Boolean)
        End Sub

        Public Overrides Function ToString() As String
            Return String.Empty
        End Function

    End Class

    Public Class XMLFormatter

        ''' <summary>
        ''' internalXMLDetected is Optional ByRef: a caller passing a variable can receive the flag
        ''' back, while omitting it makes VB pass a hidden temporary, so nothing is reported.
        ''' </summary>
        Public Shared Function Indent(xml As String, Optional ByRef internalXMLDetected As Boolean = False) As String

            Return vbNullString

        End Function

        Public Shared Function Indent(xml As XmlDocument, Optional ByRef internalXMLDetected As Boolean = False) As String
            Return vbNullString
        End Function

        ''' <summary>
        ''' Like Indent, Format takes either a string or an XmlDocument; vbNullString is Nothing, so
        ''' callers that call instance methods on the result need a null check.
        ''' </summary>
        Public Shared Function Format(xml As String) As String

            Return vbNullString

        End Function

        Public Shared Function Format(xml As XmlDocument) As String

            Return vbNullString

        End Function

        Public Shared Function RemoveAllTags(xml As String, replacement As String) As String

            Return vbNullString

        End Function

        ''' <summary>
        ''' RemoveRootTags and HasRootTags share the default rootTagName "root", so calls without a
        ''' name target the same wrapper element.
        ''' </summary>
        Public Shared Function RemoveRootTags(xml As String, Optional rootTagName As String = "root") As String

            Return vbNullString

        End Function

        Public Shared Function HasRootTags(xml As String, Optional rootTagName As String = "root") As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Returns no value, so any removal has to act on the XmlDocument passed in.
        ''' </summary>
        Public Shared Sub RemoveFirstNode(doc As XmlDocument, xPath As String)

        End Sub

        Public Shared Function RemoveXMLAttributes(xml As String) As String

            Return vbNullString
        End Function

        Public Shared Function RemoveXMLAttributes(document As XDocument) As XDocument

            Return Nothing
        End Function

        Public Shared Function RemoveXMLNamespace(xml As String) As String

            Return vbNullString

        End Function

        Public Shared Function RemoveXMLDeclaration(xml As String) As String

            Return vbNullString

        End Function

        Public Shared Function RemoveXMLDeclaration(document As XmlDocument) As XmlDocument

            Return Nothing

        End Function

        Public Shared Function RemoveAllNamespaces(xmlDocument As XElement) As XElement

            Return Nothing

        End Function

        Public Shared Function RemoveInvalidXmlChars(text As String) As String

            Return vbNullString
        End Function


        Public Shared Function IsValidXmlString(text As String) As Boolean

            Return True

        End Function

    End Class

    Public Class XMLSchemas

        Public Shared Function GetXSD(obj As Object) As String

            Return vbNullString

        End Function

        ''' <summary>
        ''' A variable declared as DataSet binds to this overload at compile time; any other
        ''' argument type falls to the Object overload.
        ''' </summary>
        Public Shared Function GetXSD(ds As DataSet) As String

            Return vbNullString

        End Function

        Public Shared Function GetInferredXSD(xml As String) As String

            Return vbNullString

        End Function

    End Class

    Public Class XPath

        ''' <summary>
        ''' Shared, so one value is seen by every caller in the application domain; assigning it in
        ''' one place changes it for all others.
        ''' </summary>
        Public Shared Property CompareMethod As CompareMethod

        ''' <summary>
        ''' Runs once, before the first access to any shared member of XPath, so CompareMethod
        ''' starts as Text unless a caller assigns it.
        ''' </summary>
        Shared Sub New()
            CompareMethod = CompareMethod.Text
        End Sub

        Public Shared Function GetCData(value As String) As String

            Return String.Empty

        End Function

        ''' <summary>
        ''' NodeNames is a ParamArray, so a path can be passed as separate names or as one array;
        ''' with no names it is an empty array rather than Nothing.
        ''' </summary>
        Public Shared Function NodeExists(parentNode As XmlNode, ParamArray NodeNames() As String) As Boolean

            Return True

        End Function

        Public Shared Function AttributeExists(attribute As XmlAttribute, ParamArray AttributeNames() As String) As Boolean

            Return True

        End Function

        Public Shared Function GetNodeItem(parentNode As XmlNode, ParamArray NodeNames() As String) As XmlNode

            Return Nothing

        End Function

        Public Shared Function GetNode(parentNode As XmlNode, ParamArray NodeNames() As String) As XmlNode

            Return Nothing

        End Function

        Public Shared Function GetNodeText(parentNode As XmlNode, ParamArray NodeNames() As String) As String

            Return String.Empty

        End Function

        ''' <summary>
        ''' Returns success as a Boolean and the text through ByRef nodeText, so it fits in an If;
        ''' nodeText comes before NodeNames because a ParamArray must be last.
        ''' </summary>
        Public Shared Function GetNodeItemText(parentNode As XmlNode, ByRef nodeText As String, ParamArray NodeNames() As String) As Boolean

            Return True

        End Function

        Public Shared Function GetNodeXML(parentNode As XmlNode, ParamArray NodeNames() As String) As String

            Return String.Empty

        End Function

        Public Shared Function GetNodeItemXML(parentNode As XmlNode, ParamArray NodeNames() As String) As String

            Return String.Empty

        End Function

        Public Shared Function GetEmailName(parentNode As XmlNode) As String

            Return String.Empty

        End Function

        Public Shared Function Execute(xml As String, xpath As String) As String

            Return String.Empty

        End Function

        ''' <summary>
        ''' Both trailing parameters are optional, defaulting to Nothing and False, so a plain call
        ''' passes only the compiled expression and the navigator.
        ''' </summary>
        Public Shared Function Evaluate(xpath As System.Xml.XPath.XPathExpression, navigator As System.Xml.XPath.XPathNavigator, Optional ByVal xmlDocument As XmlDocument = Nothing, Optional ByVal throwExceptionOnExecutionFailure As Boolean = False) As String

            Return vbNullString

        End Function

        ''' <summary>
        ''' Private, so only XPath's own members reach it; it takes an Exception and yields a
        ''' String.
        ''' </summary>
        Private Shared Function xPathExecutionError(ByVal ex As Exception) As String

            Return String.Empty

        End Function

        Public Shared Function CompareText(left As String, right As String) As Boolean

            Return True
        End Function

        Public Shared Function Validate(ByVal xpath As String) As Boolean

            Return True

        End Function

    End Class

End Namespace

#Enable Warning IDE1006 ' Naming Styles
