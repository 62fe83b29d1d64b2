Imports System.ComponentModel
Imports HtmlAgilityPack
Imports System.Xml

Namespace DataConvertor

<LicenseProvider(GetType(UserLicenseProvider))>
Public NotInheritable Class HTML

#Region "HTML To XML"

    ''' <summary>
    ''' Parses the string into a new HtmlDocument and hands it to the overload below, so both entry
    ''' points serialize the same way.
    ''' </summary>
    Public Shared Function HTMLToXML(
      ByVal content As String) As String
        Dim htmlDocument As New HtmlDocument()
        htmlDocument.LoadHtml(content)
        Return HTMLToXML(htmlDocument)
    End Function

    Public Shared Function HTMLToXML(
      ByVal htmlDocument As HtmlDocument) As String
        ' Setting OptionOutputAsXml changes the caller's document, which stays in XML output mode
        ' after this returns.
        htmlDocument.OptionOutputAsXml = True
        Using writer As New IO.StringWriter()
            htmlDocument.Save(writer)
            Return writer.ToString()
        End Using
    End Function
#End Region

#Region "Remove XML Attributes"

    Public Shared Sub RemoveXMLAttributes(
      ByVal htmlDocument As HtmlDocument)
        ' Clears every attribute on every node under the root, changing the document in place; run
        ' it before HTMLToXML when attribute-free XML is wanted.
        For Each node As HtmlNode In htmlDocument.DocumentNode.Descendants()
            node.Attributes.RemoveAll()
        Next
    End Sub


#End Region

#Region "Constructor"

    ''' <summary>
    ''' A failed license check throws here, which makes every shared method of HTML throw
    ''' TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(HTML))
    End Sub

#End Region

End Class

End Namespace
