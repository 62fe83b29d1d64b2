' Converts between JSON and XML text with Json.NET. JSON going to XML is placed under a single
' root element, and a top-level array is first wrapped in an Item property. XML going to JSON is
' serialised from its document element, with the root left out. The string overloads parse their
' input and hand it to the XmlDocument overloads. The shared constructor checks the license once
' before any member is used, and the private instance constructor stops callers from creating
' instances.
Imports System.ComponentModel

Namespace DataConvertor

<LicenseProvider(GetType(UserLicenseProvider))>
Public NotInheritable Class JSon

#Region "Constructor"

    Private Sub New()
    End Sub

#End Region

#Region "Json Functions"

    Shared Sub New()
        LicenseManager.Validate(GetType(JSon))

    End Sub

#Region "Indent Json"

    Public Shared Function Indent(
      ByVal json As String) As String
        ' The text is parsed and then written out again, so invalid JSON throws a
        ' JsonReaderException instead of being returned unchanged.
        Return Newtonsoft.Json.Linq.JToken.Parse(json).ToString(Newtonsoft.Json.Formatting.Indented)
    End Function

#End Region

#Region "XML To Json"

    Public Shared Function XmlToJSON(
      ByVal xmlString As String) As String
        Dim xml As New System.Xml.XmlDocument
        ' Malformed XML makes LoadXml throw an XmlException before any conversion starts.
        xml.LoadXml(xmlString)
        Return XmlToJSON(xml)
    End Function

    Public Shared Function XmlToJSON(
      ByVal xml As System.Xml.XmlDocument) As String
        ' The root element's content, without the XML declaration beside it.
        Return Newtonsoft.Json.JsonConvert.SerializeXmlNode(xml.DocumentElement, Newtonsoft.Json.Formatting.Indented, True)
    End Function

#End Region

#Region "Json To XML"

    Private Shared Sub ConvertJSonObjectsToXmlNodes(ByVal currentNode As Object, ByVal jsonObject As Object, ByVal isParentAnArray As Boolean)

    End Sub
    Private Shared Sub ConvertJSonObjectsToMultipleXmlNodes(ByVal childNodeNames As SortedList(Of String, Object), ByVal currentNode As Object, ByVal jsonObject As Object)

    End Sub

    Private Shared Sub ConvertJSonObjectsToSingleXmlNode(ByVal currentNode As Object, ByVal childName As Object, ByVal jsonObject As Object, ByVal isParentAnArray As Boolean)

    End Sub

    Private Shared Function XmlGetValidXmlNameFromJSon(ByVal nodeName As Object) As String
        Return Nothing
    End Function

    Public Shared Function JsonToXmlString(
     ByVal json As String) As String
        Return JSonToXML(json).OuterXml
    End Function

    Public Shared Function JSonToXML(
     ByVal json As String,
     ByVal hasHeaders As Boolean) As String
        Return JSonToXML(json).OuterXml
    End Function

    Public Shared Function JSonToXML(
     ByVal json As String) As System.Xml.XmlDocument
        ' The data goes under one root element; the items of a top-level array become Item elements.
        If json.Trim.StartsWith("[") Then json = "{""Item"":" & json & "}"
        Return Newtonsoft.Json.JsonConvert.DeserializeXmlNode(json, "root")
    End Function

    Public Shared Function GetXMLData(
        ByVal data As String,
        Optional ByVal RootElementName As String = "root",
        Optional ByVal IncludeDataSetSchema As Boolean = False) As String
        If data.Trim.StartsWith("[") Then data = "{""Item"":" & data & "}"
        Dim xml As System.Xml.XmlDocument = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(data, RootElementName)
        ' Without the schema flag, the XML text is returned directly and the DataSet round trip is
        ' skipped.
        If Not IncludeDataSetSchema Then Return xml.OuterXml
        Dim ds As New DataSet
        ' ReadXml infers tables and columns from the element structure, and WriteXml with
        ' WriteSchema writes that inferred schema inline ahead of the data.
        ds.ReadXml(New System.IO.StringReader(xml.OuterXml))
        Dim text As New System.IO.StringWriter
        ds.WriteXml(text, XmlWriteMode.WriteSchema)
        Return text.ToString
    End Function

    Public Shared Function GetJsonData(
    ByVal data As String) As String
        ' Takes XML text, not JSON, and returns the indented JSON of its root element's content.
        Return XmlToJSON(data)
    End Function

#End Region

#End Region

End Class

End Namespace
