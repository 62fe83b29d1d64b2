' Collects shared entry points for JSON and XML conversion. They cover indenting JSON, turning XML
' text or an XmlDocument into JSON, and turning JSON into XML as a string, an optionally indented
' string or an XmlDocument. GetXMLData defaults its root element name to "root" and turns
' indentation off. The private node helpers take untyped Object arguments and a SortedList keyed
' by child node name.
Namespace ExprEvalEngine.DataConvertor
Public NotInheritable Class JSon

    ''' <summary>
    ''' The private constructor blocks instantiation, so every member is reached through the class
    ''' name.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function Indent(ByVal strJSon As String) As String
        Return Nothing
    End Function

    Public Shared Function XmlToJSON(ByVal strXML As String) As String
        Return Nothing
    End Function

    Public Shared Function XmlToJSON(ByVal xmlDoc As System.Xml.XmlDocument) As String
        Return Nothing
    End Function

    Private Shared Sub WriteNode(ByVal output As Object, ByVal node As Object, ByVal showNodeName As Boolean)
    End Sub

    Private Shared Sub StoreChildNode(ByVal childNodeNames As SortedList(Of String, Object), ByVal nodeName As Object, ByVal nodeValue As Object)
    End Sub

    Private Shared Sub WriteChildNode(ByVal childName As Object, ByVal value As Object, ByVal output As Object, ByVal showNodeName As Boolean)
    End Sub

    Private Shared Function SafeJSON(ByVal value As Object) As String
        Return Nothing
    End Function

    Public Shared Function JsonToXmlString(ByVal strJSon As String) As String
        Return Nothing
    End Function

    Public Shared Function JSonToXML(ByVal strJSon As String, ByVal bIndent As Boolean) As String
        Return Nothing
    End Function

    Public Shared Function JSonToXML(ByVal strJSon As String) As System.Xml.XmlDocument
        Return Nothing
    End Function

    Public Shared Function GetXMLData(ByVal strJSon As String, Optional ByVal rootName As String = "root", Optional ByVal bIndent As Boolean = False) As String
        Return Nothing
    End Function

    Public Shared Function GetJsonData(ByVal strXML As String) As String
        Return Nothing
    End Function

End Class
End Namespace
