#Region " Imports "

Imports System.Xml.Serialization

Imports System.Xml
Imports System.Xml.Schema

#End Region

Namespace DataReportEngine.DataConvertor

#Region " JSON "

    ''' <summary>
    ''' JSON Class.
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class JSon

        ''' <summary>
        ''' Private, so the class cannot be created. Combined with NotInheritable, it is used only
        ''' through its shared members.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function Indent(ByVal json As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Convert an XML String to JSON representation.
        ''' </summary>
        ''' <param name="xml">The XML String to Convert</param>
        ''' <returns>A JSON String of the XML Data.</returns>
        ''' <remarks>
        ''' NULL elements are converted to <![CDATA["field_name":null]]> without quotes.
        ''' All values are inherently string so care must be given on the parsing side for strong type conversions.
        ''' </remarks>
        Public Shared Function XmlToJSON(ByVal xml As String) As String


            Return Nothing

        End Function

        ''' <summary>
        ''' Convert an XML Document to JSON representation.
        ''' </summary>
        ''' <param name="doc">The XML Document to Convert</param>
        ''' <returns>A JSON String of the XML Data.</returns>
        ''' <remarks>
        ''' NULL elements are converted to <![CDATA["field_name":null]]> without quotes.
        ''' All values are inherently string so care must be given on the parsing side for strong type conversions.
        ''' </remarks>
        Public Shared Function XmlToJSON(ByVal doc As XmlDocument) As String


            Return Nothing

        End Function

        ''' <summary>
        ''' (Recursive): Transverse the Node Tree and Append to JSON String.
        ''' </summary>
        ''' <param name="node">The Current Node.</param>
        ''' <param name="json">The JSON String.</param>
        ''' <param name="level">The Level Count.</param>
        ''' <remarks></remarks>
        Private Shared Sub AppendXmlNode(ByVal node As System.Object, ByVal json As System.Object, ByVal level As System.Boolean)
        End Sub

        ''' <summary>
        ''' (Recursive): Transverse the Node Tree and Append to JSON String.
        ''' </summary>
        ''' <param name="childNodeNames">The Child Element Names as Key Values.</param>
        ''' <param name="node">The Current Node.</param>
        ''' <param name="json">The JSON String.</param>
        ''' <remarks></remarks>
        Private Shared Sub AppendElements(ByVal childNodeNames As SortedList(Of String, Object), ByVal node As System.Object, ByVal json As System.Object)
        End Sub

        ''' <summary>
        ''' Appends an Element Value.
        ''' </summary>
        ''' <param name="json">The JSON String.</param>
        ''' <param name="field">The Field Name.</param>
        ''' <param name="value">The Field Value.</param>
        ''' <param name="level">The Level Count.</param>
        ''' <remarks></remarks>
        Private Shared Sub AppendElement(ByVal json As System.Object, ByVal field As System.Object, ByVal value As System.Object, ByVal level As System.Boolean)
        End Sub

        ''' <summary>
        ''' Escape \ and " characters in a String.
        ''' </summary>
        ''' <param name="i_string">The Input String.</param>
        ''' <returns>An Escaped String.</returns>
        ''' <remarks></remarks>
        Private Shared Function EscapeString(ByVal i_string As System.Object) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Convert a JSON String to XML.
        ''' </summary>
        ''' <param name="i_json">The JSON String to Convert</param>
        ''' <returns>XML String of the JSON Data.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Shared Function JsonToXmlString(ByVal i_json As String) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Convert a JSON String to XML.
        ''' </summary>
        ''' <param name="json">The JSON String to Convert</param>
        ''' <param name="includeHeader">Whether to include the XML Header Line</param>
        ''' <returns>XML String of the JSON Data</returns>
        ''' <remarks>
        ''' </remarks>
        Public Shared Function JSonToXML(ByVal json As String, ByVal includeHeader As Boolean) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Convert a JSON String to XML.
        ''' </summary>
        ''' <param name="json">The JSON String to Convert</param>
        ''' <returns>XML document of the JSON Data.</returns>
        Public Shared Function JSonToXML(ByVal json As String) As XmlDocument


            Return Nothing

        End Function

        ''' <summary>
        ''' Convert Appropriate Data Source to an XML String.
        ''' </summary>
        ''' <param name="strSource">The Data Source.</param>
        ''' <param name="rootName">The Root Element Name.</param>
        ''' <param name="DataTypes">(Optional) Parses the Unique Data Types.</param>
        ''' <returns>Data as an XML String.</returns>
        ''' <remarks></remarks>
        Public Shared Function GetXMLData(ByVal strSource As String, Optional ByVal rootName As String = "root", Optional ByVal DataTypes As Boolean = False) As String

            Return Nothing

        End Function

        ''' <summary>
        ''' Convert Appropriate Data Source to a JSON String.
        ''' </summary>
        ''' <param name="strSource">The Data Source.</param>
        ''' <returns>Data as a JSON String.</returns>
        ''' <remarks></remarks>
        Public Shared Function GetJsonData(ByVal strSource As String) As String

            Return Nothing

        End Function

    End Class

#End Region

#Region " HTML "

    ''' <summary>
    ''' HTML Class.
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class HTML

        ''' <summary>
        ''' Converts the HTML Document to XML Document.
        ''' </summary>
        ''' <param name="HTMLDoc">An XML Document in HTML Format.</param>
        ''' <returns>An XML Document.</returns>
        ''' <remarks></remarks>
        Public Shared Function HTMLToXML(ByVal HTMLDoc As String) As String


            Return Nothing

        End Function

        ''' <summary>
        ''' Converts the HTML Document to XML Document.
        ''' </summary>
        ''' <param name="HTMLDoc">An XML Document in HTML Format.</param>
        ''' <returns>An XML Document.</returns>
        ''' <remarks></remarks>
        Public Shared Function HTMLToXML(ByVal HTMLDoc As HtmlAgilityPack.HtmlDocument) As String


            Return Nothing

        End Function

        ''' <summary>
        ''' Removes the XML Attributes within a HTML Document.
        ''' </summary>
        ''' <param name="HTMLDoc">An XML Document in HTML Format.</param>
        ''' <remarks></remarks>
        Public Shared Sub RemoveXMLAttributes(ByVal HTMLDoc As HtmlAgilityPack.HtmlDocument)


        End Sub

    End Class

#End Region

End Namespace
