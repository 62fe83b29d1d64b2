Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Text, address and file helpers of the engine that its classes call by name (DataWebSpider,
''' WebPage and the File functions).
''' </summary>
Public Module Helpers

    ''' <summary>
    ''' The file extensions of spreadsheets.
    ''' </summary>
    Public Const ExcelDirExtensions As String = ".xls;.xlsx;.xlsm;.xlsb;.csv"

    ''' <summary>
    ''' True where url is a well-formed absolute http, https or ftp address.
    ''' </summary>
    Public Function CheckURL(ByVal url As String) As Boolean
        Dim result As Uri = Nothing
        Return Uri.TryCreate(url, UriKind.Absolute, result) AndAlso _
            (result.Scheme = Uri.UriSchemeHttp OrElse result.Scheme = Uri.UriSchemeHttps OrElse result.Scheme = Uri.UriSchemeFtp)
    End Function

    ''' <summary>
    ''' True where s is one e-mail address as a whole.
    ''' </summary>
    Public Function CheckEmail(ByVal s As String) As Boolean
        If String.IsNullOrEmpty(s) Then Return False
        Return Regex.IsMatch(s, "^[A-Za-z0-9._%+-]+@[A-Za-z0-9]([A-Za-z0-9.-]*[A-Za-z0-9])?\.[A-Za-z]{2,}$")
    End Function

    ''' <summary>
    ''' The text of s with its tags (everything from '&lt;' to the next '&gt;') left out.
    ''' </summary>
    Public Function StripTagsCharArray(ByVal s As String) As String
        If s Is Nothing Then Return Nothing
        Dim result As New StringBuilder(s.Length)
        Dim inside As Boolean = False
        For Each c As Char In s
            If c = "<"c Then
                inside = True
            ElseIf c = ">"c Then
                inside = False
            ElseIf Not inside Then
                result.Append(c)
            End If
        Next
        Return result.ToString()
    End Function

    ''' <summary>
    ''' s in plain ASCII: letters lose their accents, other characters outside ASCII are left out.
    ''' </summary>
    Public Function ToAscii(ByVal s As String) As String
        If s Is Nothing Then Return Nothing
        Dim result As New StringBuilder(s.Length)
        For Each c As Char In s.Normalize(NormalizationForm.FormD)
            If AscW(c) < 128 Then result.Append(c)
        Next
        Return result.ToString()
    End Function

    Public Function ReadTextFile(ByVal path As Object) As String
        Return IO.File.ReadAllText(CStr(path))
    End Function

    Public Function ReadFile(ByVal path As Object) As String
        Return IO.File.ReadAllText(CStr(path))
    End Function

    ''' <summary>
    ''' Writes text to filename: mode 0 replaces the file, any other mode appends to it. Gives the
    ''' file's name.
    ''' </summary>
    Public Function IO_WriteTextFile(ByVal filename As String, ByVal text As String, ByVal mode As Integer) As String
        If mode = 0 Then
            IO.File.WriteAllText(filename, text)
        Else
            IO.File.AppendAllText(filename, text)
        End If
        Return filename
    End Function

End Module
