' Stand-in for Microsoft Word over COM ("Word.Application"), which this machine lacks: the members
' that the callers use late-bound (Documents.Open, Document.SaveAs/Close, Visible, Quit). An opened
' HTML file is read with HtmlAgilityPack into paragraphs of plain, bold, italic and underlined
' text; SaveAs writes them as plain text (wdFormatText = 2) or as a Word document through the
' DocumentFormat.OpenXml package (any other format). There is no Word window to show.
Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Word

    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application

        Public ReadOnly Property Documents As New Documents()

        ''' <summary>
        ''' Visible only stores the flag, whereas real Word shows or hides its window by it.
        ''' </summary>
        Public Property Visible As Boolean

        ''' <summary>
        ''' Quit only closes the open documents, whereas real Word also ends its own process.
        ''' </summary>
        Public Sub Quit()
            For Each document As Document In Documents.Opened.ToArray()
                document.Close()
            Next
        End Sub

    End Class

    Public Class Documents

        Friend ReadOnly Opened As New List(Of Document)

        ''' <summary>
        ''' ConfirmConversions and ReadOnly are ignored here, whereas real Word acts on both when it
        ''' opens a file.
        ''' </summary>
        Public Function Open(ByVal FileName As Object, Optional ByVal ConfirmConversions As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Document
            Dim document As New Document(Me, CStr(FileName))
            Opened.Add(document)
            Return document
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Opened.Count
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One run of text of a paragraph, with its formatting.
    ''' </summary>
    Public Class TextRun
        Public Text As String
        Public Bold As Boolean
        Public Italic As Boolean
        Public Underline As Boolean
    End Class

    Public Class Document

        Private ReadOnly m_Owner As Documents

        ''' <summary>
        ''' The document's paragraphs, each a list of runs.
        ''' </summary>
        Public ReadOnly Paragraphs As New List(Of List(Of TextRun))

        Public ReadOnly Property FullName As String

        Friend Sub New(ByVal owner As Documents, ByVal fileName As String)
            m_Owner = owner
            FullName = fileName
            Dim text As String = File.ReadAllText(fileName)
            ' A .docx file is read into no paragraphs at all, so it saves empty, whereas real Word
            ' loads its contents.
            If fileName.EndsWith(".txt", StringComparison.OrdinalIgnoreCase) Then
                For Each line As String In text.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
                    Paragraphs.Add(New List(Of TextRun) From {New TextRun With {.Text = line}})
                Next
            ElseIf Not fileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                Dim html As New HtmlAgilityPack.HtmlDocument()
                html.LoadHtml(text)
                Dim current As New List(Of TextRun)
                Read(html.DocumentNode, New TextRun(), current)
                EndParagraph(current)
            End If
        End Sub

        Private Shared ReadOnly BlockTags As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "p", "div", "h1", "h2", "h3", "h4", "h5", "h6", "li", "tr", "table", "ul", "ol", "blockquote", "pre", "body", "title"}

        Private Sub Read(ByVal node As HtmlAgilityPack.HtmlNode, ByVal format As TextRun, ByRef current As List(Of TextRun))
            For Each child As HtmlAgilityPack.HtmlNode In node.ChildNodes
                If child.NodeType = HtmlAgilityPack.HtmlNodeType.Text Then
                    Dim text As String = System.Text.RegularExpressions.Regex.Replace(HtmlAgilityPack.HtmlEntity.DeEntitize(child.InnerText), "\s+", " ")
                    If current.Count = 0 Then text = text.TrimStart()
                    If text.Length > 0 Then current.Add(New TextRun With {.Text = text, .Bold = format.Bold, .Italic = format.Italic, .Underline = format.Underline})
                ElseIf child.NodeType = HtmlAgilityPack.HtmlNodeType.Element Then
                    Dim name As String = child.Name.ToLowerInvariant()
                    If name = "script" OrElse name = "style" OrElse name = "head" Then Continue For
                    If name = "br" Then
                        EndParagraph(current)
                        Continue For
                    End If
                    Dim inner As New TextRun With {
                        .Bold = format.Bold OrElse name = "b" OrElse name = "strong" OrElse name.Length = 2 AndAlso name(0) = "h"c AndAlso Char.IsDigit(name(1)),
                        .Italic = format.Italic OrElse name = "i" OrElse name = "em",
                        .Underline = format.Underline OrElse name = "u"}
                    Dim block As Boolean = BlockTags.Contains(name)
                    If block Then EndParagraph(current)
                    Read(child, inner, current)
                    If block Then EndParagraph(current)
                End If
            Next
        End Sub

        Private Sub EndParagraph(ByRef current As List(Of TextRun))
            If current.Count > 0 Then
                current(current.Count - 1).Text = current(current.Count - 1).Text.TrimEnd()
                Paragraphs.Add(current)
            End If
            current = New List(Of TextRun)
        End Sub

        ''' <summary>
        ''' The document's text, a line a paragraph.
        ''' </summary>
        Public Function GetText() As String
            Return String.Join(vbCrLf, Paragraphs.Select(Function(p) String.Concat(p.Select(Function(r) r.Text))))
        End Function

        Public Sub SaveAs(ByVal FileName As Object, Optional ByVal FileFormat As Object = Nothing)
            ' Only format 2 (wdFormatText) is honoured; any other value, or none, writes a .docx
            ' package whatever the file name, whereas real Word writes the format asked for.
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) = 2 Then
                File.WriteAllText(CStr(FileName), GetText() & vbCrLf)
                Return
            End If
            Using package As WordprocessingDocument = WordprocessingDocument.Create(CStr(FileName), DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                Dim body As New W.Body()
                For Each paragraph As List(Of TextRun) In Paragraphs
                    Dim p As New W.Paragraph()
                    For Each run As TextRun In paragraph
                        Dim r As New W.Run()
                        If run.Bold OrElse run.Italic OrElse run.Underline Then
                            Dim properties As New W.RunProperties()
                            If run.Bold Then properties.Append(New W.Bold())
                            If run.Italic Then properties.Append(New W.Italic())
                            If run.Underline Then properties.Append(New W.Underline() With {.Val = W.UnderlineValues.Single})
                            r.Append(properties)
                        End If
                        r.Append(New W.Text(run.Text) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})
                        p.Append(r)
                    Next
                    body.Append(p)
                Next
                package.AddMainDocumentPart().Document = New W.Document(body)
            End Using
        End Sub

        ''' <summary>
        ''' SaveChanges is ignored and nothing is saved, whereas in real Word it decides whether
        ''' changes are written first.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            m_Owner.Opened.Remove(Me)
        End Sub

    End Class

End Namespace
