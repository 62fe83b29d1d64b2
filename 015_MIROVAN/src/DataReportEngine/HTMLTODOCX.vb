Imports W = DocumentFormat.OpenXml.Wordprocessing
Namespace DataReportEngine
''' <summary>
''' Shared conversion entry points that keep no state between calls.
''' </summary>
Public Class HTMLtoDOCX
    ''' <summary>
    ''' Reads the whole source file as text, converts it with the default cssOverwride, and writes
    ''' the DOCX bytes to Path, creating or replacing that file.
    ''' </summary>
    Public Shared Sub SaveDocX(ByVal Path As String, ByVal SourceFile As String)
        System.IO.File.WriteAllBytes(Path, GetDocX(System.IO.File.ReadAllText(SourceFile)))
    End Sub
    Public Shared Sub SaveText(ByVal Path As String, ByVal SourceFile As String)
    End Sub
    ''' <summary>
    ''' Writes an HTML node into the Word body: paragraphs and headings as paragraphs, tables as
    ''' tables (a line feed ends each paragraph's text), other elements by their children.
    ''' </summary>
    Private Shared Sub AddContent(ByVal content As Object, ByVal file As Object, ByVal AddLineFeed As Boolean)
        ' Both arguments come in as Object and are cast here, so anything other than an HtmlNode
        ' and an OpenXmlCompositeElement throws InvalidCastException.
        Dim node As HtmlAgilityPack.HtmlNode = DirectCast(content, HtmlAgilityPack.HtmlNode)
        Dim body As DocumentFormat.OpenXml.OpenXmlCompositeElement = DirectCast(file, DocumentFormat.OpenXml.OpenXmlCompositeElement)
        Select Case node.Name
            ' This case is empty, so head, script and style nodes and everything inside them are
            ' dropped and their text never reaches the document.
            Case "head", "script", "style"
            ' The element's whole inner text becomes one run in one paragraph, so inner markup
            ' such as bold or links is flattened and child elements are not visited on their own.
            Case "p", "h1", "h2", "h3", "h4", "h5", "h6", "li", "th", "td"
                Dim run As New W.Run()
                ' Of the names in this case only h1 to h6 start with "h", so headings are bold and
                ' th cells are not.
                If node.Name.StartsWith("h") Then run.Append(New W.RunProperties(New W.Bold()))
                Dim text As New HtmlAgilityPack.HtmlDocument()
                ' InnerText drops tags, so a <br> is turned into a line feed before reparsing to
                ' keep the break. For example, "a<br/>b" becomes "a\nb", which splits into the
                ' lines "a" and "b".
                text.LoadHtml(System.Text.RegularExpressions.Regex.Replace(node.InnerHtml, "<br\s*/?>", vbLf))
                ' DeEntitize turns entities such as &amp; back into characters. The split also
                ' happens at raw line feeds already in the source HTML, not only at former <br>
                ' tags.
                Dim lines As String() = HtmlAgilityPack.HtmlEntity.DeEntitize(text.DocumentNode.InnerText).Split(CChar(vbLf))
                For i As Integer = 0 To lines.Length - 1
                    ' A Break goes before every line except the first, so "a\nb" gives Text "a",
                    ' Break, Text "b". With AddLineFeed false, the lines are joined with nothing
                    ' between them.
                    If i > 0 AndAlso AddLineFeed Then run.Append(New W.Break())
                    ' Preserve keeps leading and trailing spaces that Word would otherwise trim.
                    run.Append(New W.Text(lines(i)) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})
                Next
                ' An element with empty text still yields one empty paragraph.
                body.Append(New W.Paragraph(run))
            Case "table"
                Dim table As New W.Table(New W.TableProperties(New W.TableBorders(New W.TopBorder With {.Val = W.BorderValues.Single}, New W.BottomBorder With {.Val = W.BorderValues.Single},
                    New W.LeftBorder With {.Val = W.BorderValues.Single}, New W.RightBorder With {.Val = W.BorderValues.Single},
                    New W.InsideHorizontalBorder With {.Val = W.BorderValues.Single}, New W.InsideVerticalBorder With {.Val = W.BorderValues.Single})))
                ' Descendants finds rows at any depth, including rows inside thead or tbody, so
                ' rows of a table nested in a cell are also appended as rows of this table.
                For Each row As HtmlAgilityPack.HtmlNode In node.Descendants("tr")
                    Dim tableRow As New W.TableRow()
                    ' The td and th lists are merged and then sorted by StreamPosition, so cells
                    ' stay in source order whatever their kind.
                    For Each cell As HtmlAgilityPack.HtmlNode In row.Elements("td").Concat(row.Elements("th")).OrderBy(Function(c) c.StreamPosition)
                        Dim tableCell As New W.TableCell()
                        ' The cell goes through the td/th case, which appends one paragraph to the
                        ' TableCell, so every cell holds a paragraph as Word requires.
                        AddContent(cell, tableCell, AddLineFeed)
                        tableRow.Append(tableCell)
                    Next
                    table.Append(tableRow)
                Next
                body.Append(table)
                ' The empty paragraph after each table keeps consecutive tables from running
                ' together into one in Word.
                body.Append(New W.Paragraph())
            Case Else
                ' Elements such as html, body, div or ul produce nothing themselves and only their
                ' element children are visited, so bare text directly inside them, outside any
                ' handled tag, is lost.
                For Each child As HtmlAgilityPack.HtmlNode In node.ChildNodes
                    If child.NodeType = HtmlAgilityPack.HtmlNodeType.Element Then AddContent(child, body, AddLineFeed)
                Next
        End Select
    End Sub
    ''' <summary>
    ''' The HTML as a Word document (DOCX).
    ''' </summary>
    Public Shared Function GetDocX(ByVal source As String, Optional ByVal cssOverwride As Boolean = False) As Byte()
        Dim html As New HtmlAgilityPack.HtmlDocument()
        html.LoadHtml(source)
        Using stream As New System.IO.MemoryStream()
            Using document As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(stream, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                Dim body As New W.Body()
                ' The walk starts at the document root. AddLineFeed is True here, so <br> tags
                ' become Word line breaks.
                AddContent(html.DocumentNode, body, True)
                document.AddMainDocumentPart().Document = New W.Document(body)
            End Using
            ' ToArray runs only after the inner Using has disposed the WordprocessingDocument,
            ' which flushes the package into the stream. Read any earlier, the bytes would be
            ' incomplete.
            Return stream.ToArray()
        End Using
    End Function
    Public Shared Sub OpenHTML(ByVal sSource As String, Optional ByVal sCSSOverwrite As String = "", Optional ByVal bCssOverwride As Boolean = False)
    End Sub
    Public Shared Sub OpenText(ByVal sSource As String, Optional ByVal sCSSOverwrite As String = "")
    End Sub
    Public Shared Sub OpenDocX(ByVal sSource As String, Optional ByVal bCSSOverwrite As Boolean = False, Optional ByVal bRemoveLinks As Boolean = False)
    End Sub
    Public Shared Sub BreakLinks(ByVal source As String)
    End Sub
End Class
End Namespace
