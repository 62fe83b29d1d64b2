' Parses HTML text with HtmlAgilityPack into a document set to write XML output, then hands it to
' the document overload. That overload rejects Nothing with ArgumentNullException, and
' RemoveXMLAttributes makes the same check.
Imports HtmlAgilityPack

Namespace DataConvertor

    Public NotInheritable Class HTML

        Public Shared Function HTMLToXML(ByVal htmlText As String) As String

            Dim _doc As New HtmlDocument()
            ' Makes the library write the parsed document as XML when it is saved.
            _doc.OptionOutputAsXml = True

            _doc.LoadHtml(htmlText)

            Return HTMLToXML(_doc)
        End Function

        Public Shared Function HTMLToXML(ByVal htmlDoc As HtmlDocument) As String

            If (htmlDoc Is Nothing) Then
                Throw New ArgumentNullException("htmlDoc")
            End If

            Return ""

        End Function

        Public Shared Sub RemoveXMLAttributes(ByVal htmlDoc As HtmlDocument)

            If (htmlDoc Is Nothing) Then
                Throw New ArgumentNullException("htmlDoc")
            End If

        End Sub

    End Class
End Namespace
