' Turns plain text into HTML by splitting it on CR-LF and appending each line HTML-encoded,
' followed by sBreak. Every line ends with a break, the last one included.
Namespace DataReportEngine

Public Class TextToHTML
    ''' <summary>
    ''' Written after every line; its value comes from ReportItemSize.NewLine.
    ''' </summary>
    Dim sBreak As String = ReportItemSize.NewLine
    Dim sLink As String
    Dim sSpace As String
    Public Function ToHtml(sText As String) As String
        Return ToHtml(sText, True)
    End Function

    Public Function ToHtml(sText As String, ConvertSpaces As Boolean) As String

        Dim sBuilder As System.Text.StringBuilder = New System.Text.StringBuilder
        ' Only the CR-LF pair splits; a lone LF stays inside its line. Example: "a<b" CRLF "c"
        ' gives "a&lt;b", sBreak, "c", sBreak.
        Dim aLines As String() = Split(sText, vbCrLf)
        Dim bFirst As Boolean = True
        For Each sLine As String In aLines
            ConvertSpacesToHTML(sLine, sBuilder, ConvertSpaces)
            bFirst = False
        Next
        Return sBuilder.ToString
    End Function

    Private Sub ReplaceLinks(sLine As String, ByVal sBuilder As System.Text.StringBuilder, ConvertSpaces As Boolean)
      sBuilder.Append(sLine)
      sBuilder.Append(sBreak)
    End Sub
    ''' <summary>
    ''' Each line is appended HTML-encoded, so its text shows as written, followed by sBreak.
    ''' </summary>
    Private Sub ConvertSpacesToHTML(sLine As String, ByVal sBuilder As System.Text.StringBuilder, ConvertSpaces As Boolean)
      sBuilder.Append(System.Net.WebUtility.HtmlEncode(sLine))
      sBuilder.Append(sBreak)
    End Sub
  End Class
End Namespace
