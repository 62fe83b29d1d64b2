' Declares shared HTML-to-XML conversions that take either a string or an HtmlAgilityPack
' document, plus an attribute-removal routine on such a document.
Namespace ExprEvalEngine.DataConvertor
Public NotInheritable Class HTML

    Public Sub New()
    End Sub

    Public Shared Function HTMLToXML(ByVal strHTML As String) As String
        Return Nothing
    End Function

    Public Shared Function HTMLToXML(ByVal htmlDoc As HtmlAgilityPack.HtmlDocument) As String
        Return Nothing
    End Function

    Public Shared Sub RemoveXMLAttributes(ByVal htmlDoc As HtmlAgilityPack.HtmlDocument)
    End Sub

End Class
End Namespace
