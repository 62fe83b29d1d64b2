' Converts between XML and JSON text in both directions, with helpers for indentation and string
' formatting. As written, every function returns Nothing for any input and every Sub body is
' empty. No state is shared and no call order is required, so callers must handle a Nothing result
' from each conversion.
Imports System.Xml

Namespace DirReader.DataConvertor


    Public NotInheritable Class JSon

        ''' <summary>
        ''' The private constructor, together with NotInheritable, means the class can be neither
        ''' instantiated nor subclassed, so it is reached only through its Shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Shared Function Indent(ByVal s As String) As String
            Return Nothing
        End Function

        ' converts an XML string to JSON
        Public Shared Function XmlToJSON(ByVal xml As String) As String
            Return Nothing
        End Function


        ' takes an XmlDocument and produces a JSON version WITHOUT the root
        Public Shared Function XmlToJSON(ByVal xmlDoc As XmlDocument) As String
            Return Nothing
        End Function


        Private Shared Sub SerializeNode(ByVal sb As Object, ByVal node As Object, ByVal outputRootElement As Boolean)

        End Sub


        Private Shared Sub SerializeObject(ByVal childNodeNames As SortedList(Of String, Object), ByVal jsonName As Object, ByVal value As Object)

        End Sub


        Private Shared Sub SerializeArray(ByVal sb As Object, ByVal jsonName As Object, ByVal jsonValue As Object, ByVal squareBreakers As Boolean)

        End Sub


        Private Shared Function StringFormat(ByVal jsonString As Object) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Parse a Json to XML
        ''' </summary>
        ''' <param name="Json">Json formatted string</param>
        ''' <returns>XML result string</returns>
        ''' <remarks></remarks>
        Public Shared Function JsonToXmlString(ByVal Json As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' This overload and the next differ by parameter list, because return type alone (String
        ''' here, XmlDocument below) cannot tell overloads apart.
        ''' </summary>
        Public Shared Function JSonToXML(ByVal Json As String, ByVal strict As Boolean) As String
            Return Nothing
        End Function

        Public Shared Function JSonToXML(ByVal Json As String) As XmlDocument
            Return Nothing
        End Function

        Public Shared Function GetXMLData(ByVal s As String, Optional ByVal root As String = "root", Optional ByVal strict As Boolean = False) As String
            Return Nothing
        End Function

        Public Shared Function GetJsonData(ByVal s As String) As String
            Return Nothing
        End Function

    End Class

End Namespace
