Namespace DataConvertor

    ''' <summary>
    ''' Reads HTML text into an HtmlAgilityPack document, which the converters and the formatter
    ''' then walk and change.
    ''' </summary>
    Public NotInheritable Class HTMLParser

        Private Sub New()
        End Sub

        Public Shared Function Parse(ByVal sHTML As String) As HtmlAgilityPack.HtmlDocument
            Dim oDoc As New HtmlAgilityPack.HtmlDocument()
            oDoc.LoadHtml(sHTML)
            Return oDoc
        End Function

    End Class

End Namespace
