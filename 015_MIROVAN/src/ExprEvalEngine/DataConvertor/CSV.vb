' Keeps comma-separated-value settings as shared state. The regex fields, the line array, the
' separator and the text qualifier are shared by every caller in the process. The separator and
' qualifier start at comma and double quote, the same values as the public default constants.
Imports System.Text.RegularExpressions

Namespace ExprEvalEngine.DataConvertor
Public NotInheritable Class CSV

    Private Shared regexParseLine As Regex
    Private Shared regexParseString As Regex
    Private Shared regexRemoveStartEndQuotes As Regex
    Private Shared regexRemoveDblEscapedQuotes As Regex
    Private Shared _lines As String()
    Private Shared _separator As Char = ","c
    Private Shared _textQualifier As Char = """"c
    Public Const DefaultSeparator As Char = ","c
    Public Const DefaultTextQualifier As Char = """"c

    Public Sub New()
    End Sub

    Private Shared Sub Reset()
    End Sub

    Public Shared Function CSVToXML(ByVal strCSV As String, Optional ByVal bHeader As Boolean = True) As String
        Return Nothing
    End Function

    Private Shared Sub ProcessRow(ByVal row As Object)
    End Sub

End Class
End Namespace
