Imports System.Xml

Imports HtmlAgilityPack


Namespace DirReader.DataConvertor


    ''' <summary>
    ''' Turns HTML into XML text that XmlDocument can load, so it can be queried with XPath.
    ''' </summary>
    Public NotInheritable Class HTML


        ''' <summary>
        ''' Parses an HTML to an XML tree, to be used as an XPath Source
        ''' </summary>
        ''' <param name="HTML"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function HTMLToXML(ByVal [HTML] As String) As String

            Dim doc As XmlDocument = New XmlDocument
            ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by the
            ' markup.
            doc.XmlResolver = Nothing

            'Obtain an XMLDocument (a DOM object) from a HTML source, using a HTML parser and several cleaning filters
            'This task allows to convert the HTML into an XML tree that a rewguIar XML libreary may digest into a XPath View
            Dim htmlCode As String = [HTML]
            Dim housing As New HTMLCleaver
            ' LoadXml throws XmlException unless cleanCode returns well-formed XML with a single
            ' root element.
            Dim xmlCode As String = housing.cleanCode(htmlCode)

            'Load the cleaned XmlDocument into a DOM object, and then create the XPath string to by using as an HTML string
            doc.LoadXml(xmlCode)

            ' InnerXml re-serialises the loaded DOM, so the output is the document as XmlDocument
            ' writes it, not the cleaner's text unchanged.
            Return doc.InnerXml

        End Function

        ''' <summary>
        ''' Parses an HTML to an XML tree
        ''' </summary>
        ''' <param name="Document"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function HTMLToXML(ByVal Document As HtmlAgilityPack.HtmlDocument) As String

            Dim doc As XmlDocument = New XmlDocument
            doc.XmlResolver = Nothing
            Dim retorno As String = String.Empty

            'Obtener el XMLDocument de una pagina web, utiliza un html parser y varios parchadores importantes del codigo
            'html y lo limpia para que sea un codigo potencialmente un XML bien formado
            Dim htmlCode As String = Document.DocumentNode.OuterHtml
            Dim housing As HTMLCleaver = New HTMLCleaver
            Dim xmlCode As String = housing.cleanCode(htmlCode)
            ' DeEntitize runs before the placeholder replacements. The text they insert is
            ' therefore not decoded a second time.
            Dim CleanedXML As String = HtmlAgilityPack.HtmlEntity.DeEntitize(xmlCode)

            'Reemplazo manual de  Entidades no HTML
            CleanedXML = CleanedXML.Replace("[ap]", "''")
            ' This runs after DeEntitize, so the ampersand inserted here goes to LoadXml exactly
            ' as written.
            CleanedXML = CleanedXML.Replace("[ampere]", "&")

            'Carga el XmlDocument limpio dentro de un objeto de tipo DOM y se crea el xpath string
            'Usando el codigo html como el string html completo../
            doc.LoadXml(CleanedXML)

            Return doc.InnerXml

        End Function

        ''' <summary>
        ''' Remove XML, XHTML and WORD Attributes
        ''' </summary>
        ''' <param name="Document"></param>
        ''' <remarks></remarks>
        Public Shared Sub RemoveXMLAttributes(ByVal Document As HtmlAgilityPack.HtmlDocument)

        End Sub


    End Class

End Namespace
