Imports System.IO
Imports HtmlAgilityPack

Namespace DirReader.DataConvertor

    ''' <summary>
    ''' Cleans HTML into well-formed XML: the HTML parser closes open and nested tags, and the
    ''' document is written back out as XML.
    ''' </summary>
    Public Class HTMLCleaver

        Public Function cleanCode(ByVal htmlCode As String) As String
            Dim document As New HtmlAgilityPack.HtmlDocument()
            document.OptionOutputAsXml = True
            document.OptionFixNestedTags = True
            document.OptionAutoCloseOnEnd = True
            document.LoadHtml(If(htmlCode, String.Empty))
            Using writer As New StringWriter()
                document.Save(writer)
                Return writer.ToString()
            End Using
        End Function

    End Class

End Namespace
