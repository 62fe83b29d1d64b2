' Converts between JSON and XML text. Indent reparses JSON with Newtonsoft.Json and writes it back
' indented. XML to JSON is handed to the expression engine's XML function, with the XmlDocument
' overload passing its OuterXml. JSON to XML goes through Newtonsoft's DeserializeXmlNode under a
' root element, and the string-returning overloads give that document's OuterXml.
Imports System.Xml

Namespace DataConvertor

Public NotInheritable Class JSon
    ''' <summary>
    ''' The private constructor keeps callers from creating instances, so members are reached
    ''' through the class name.
    ''' </summary>
    Private Sub New()
    End Sub


#Region "Indent Json string"

    Public Shared Function Indent(ByVal str As String) As String
        ' JToken.Parse accepts any JSON value, arrays and primitives as well as objects, and
        ' throws JsonReaderException on invalid text.
        Return Newtonsoft.Json.Linq.JToken.Parse(str).ToString(Newtonsoft.Json.Formatting.Indented)
    End Function

#End Region

#Region "Xml to JSON/Json to Xml Method"

    Public Shared Function XmlToJSON(ByVal xmlString As String) As String
        ' The expression engine's conversion (its XMLToJSon function).
        Return CStr([Function].XML.XMLToJSon(New Object() {xmlString}))
    End Function

    Public Shared Function XmlToJSON(ByVal xmlDoc As XmlDocument) As String
        ' A Nothing document raises NullReferenceException here, since OuterXml is read before any
        ' conversion.
        Return XmlToJSON(xmlDoc.OuterXml)
    End Function

    Private Shared Sub ToJson(ByVal node As Object, ByVal objType As Object, ByVal showNodeName As Boolean)
    End Sub

    Private Shared Sub FormatWithSquareBrackets(ByVal childNodeNames As SortedList(Of String, Object), ByVal objType As Object, ByVal nodeName As Object)
    End Sub

    Private Shared Sub ProcessNode(ByVal node As Object, ByVal objType As Object, ByVal childNodeNames As Object, ByVal showNodeName As Boolean)
    End Sub

    Private Shared Function ToJsonString(ByVal data As Object) As String
        Return Nothing
    End Function


#End Region

#Region "Json to Xml String"

    Public Shared Function JsonToXmlString(ByVal jsonString As String) As String
        ' Builds the XmlDocument through JSonToXML and returns only its markup.
        Return JSonToXML(jsonString).OuterXml
    End Function

    ''' <summary>
    ''' Naming a root lets JSON with several top-level properties become well-formed XML:
    ''' {"a":1,"b":2} becomes &lt;root&gt;&lt;a&gt;1&lt;/a&gt;&lt;b&gt;2&lt;/b&gt;&lt;/root&gt;.
    ''' </summary>
    Public Shared Function JSonToXML(ByVal jsonString As String) As XmlDocument
        ' The data under one root element.
        Return Newtonsoft.Json.JsonConvert.DeserializeXmlNode(jsonString, "root")
    End Function

    ''' <summary>
    ''' Returns the same text as JsonToXmlString for the same input.
    ''' </summary>
    Public Shared Function JSonToXML(ByVal json As String, ByVal objType As Boolean) As String
        Return JSonToXML(json).OuterXml
    End Function

#End Region

    Public Shared Function GetXMLData(ByVal jsonString As String, Optional ByVal appendMainNode As String = "root", Optional ByVal isDataSet As Boolean = False) As String
        Return Nothing
    End Function

    Public Shared Function GetJsonData(ByVal xmlString As String) As String
        Return Nothing
    End Function

End Class
End Namespace
