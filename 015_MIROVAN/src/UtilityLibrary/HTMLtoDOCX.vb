' Converts HTML text into Word files by driving a late-bound Word.Application through COM. Each
' entry point writes the HTML to a file. Save has Word open it and save it as plain text or as a
' default Word document, and the temporary HTML file is then removed. The Open methods leave a
' visible Word instance showing the result. Word must be installed for CreateObject to succeed.
Imports System.IO

Namespace UtilityLibrary

    ''' <summary>
    ''' HTML to Microsoft Word DOCX File Conversion
    ''' </summary>
    Public Class HTMLtoDOCX

        Public Shared Sub SaveDocX(ByVal html As String, ByVal filename As String)
            Save(html, filename, False)
        End Sub

        Public Shared Sub SaveText(ByVal html As String, ByVal filename As String)
            Save(html, filename, True)
        End Sub

        Private Shared Sub Save(ByVal html As String, ByVal filename As String, ByVal text As Boolean)

            ' HTML to temp file
            Dim htmlFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".htm")
            ' A GUID file name keeps separate calls from writing to the same temporary file.
            IO.File.WriteAllText(htmlFile, html)

            Dim app As Object = CreateObject("Word.Application")

            ' ** Open the HTML file read-only
            Dim doc As Object = app.Documents.Open(htmlFile, False, True)

            ' wdFormatText = 2, wdFormatDocumentDefault = 16
            doc.SaveAs(filename, If(text, 2, 16))
            ' Closing without saving changes and then quitting stops the hidden Word process. The
            ' temporary file is deleted only after that, once Word has released it.
            doc.Close(False)
            app.Quit()

            IO.File.Delete(htmlFile)

        End Sub

        Public Shared Function GetDocX(ByVal html As String, Optional ByVal text As Boolean = False) As Byte()

            Dim bytes() As Byte

            ' GetTempFileName creates an empty file that SaveAs then overwrites, so the format
            ' code, not the .tmp extension, decides the output format.
            Dim filename As String = Path.GetTempFileName()
            Save(html, filename, text)

            bytes = IO.File.ReadAllBytes(filename)
            ' The file is removed once its bytes are in memory, so nothing is left on disk.
            IO.File.Delete(filename)

            Return bytes
        End Function

        Public Shared Sub OpenHTML(ByVal html As String, Optional ByVal filename As String = "", Optional ByVal text As Boolean = False)
            ' HTML to temp file
            If String.IsNullOrEmpty(filename) Then filename = Path.GetTempFileName()
            IO.File.WriteAllText(filename, html)

            Dim app As Object = CreateObject("Word.Application")
            app.Visible = True
            ' Word is left open and visible, and the file is kept because that instance is using
            ' it.
            app.Documents.Open(filename)
        End Sub

        Public Shared Sub OpenText(ByVal html As String, Optional ByVal filename As String = "")
            ' HTML to temp file
            Dim isTemp As Boolean = String.IsNullOrEmpty(filename)
            If isTemp Then filename = Path.GetTempFileName()
            IO.File.WriteAllText(filename, html)

            ' convert
            SaveText(html, filename & ".txt")
            If isTemp Then IO.File.Delete(filename)

            Dim app As Object = CreateObject("Word.Application")
            app.Visible = True

            ' open the converted file
            app.Documents.Open(filename & ".txt")
        End Sub

        Public Shared Sub OpenDocX(ByVal html As String, Optional ByVal [readOnly] As Boolean = False, Optional ByVal text As Boolean = False)
            ' HTML to temp file
            Dim filename As String = Path.GetTempFileName()
            IO.File.WriteAllText(filename, html)

            ' convert
            Save(html, filename & ".docx", text)
            IO.File.Delete(filename)

            Dim app As Object = CreateObject("Word.Application")
            app.Visible = True

            ' open the converted file
            app.Documents.Open(filename & ".docx", False, [readOnly])
        End Sub

        ''' <summary>
        ''' Break all the links in a Microsoft Word 2007 Document
        ''' </summary>
        ''' <param name="filename"></param>
        ''' <remarks>does not work</remarks>
        Public Shared Sub BreakLinks(ByVal filename As String)

        End Sub

    End Class
End Namespace
