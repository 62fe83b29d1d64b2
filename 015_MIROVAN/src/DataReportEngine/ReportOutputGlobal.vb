Imports System.Runtime.CompilerServices

Namespace DataReportEngine

    ''' <summary>
    ''' The report globals as they stand for the output: a global's value is put in place of its
    ''' name in brackets ([Name]) in the texts the report writes, such as a data context's error
    ''' message.
    ''' </summary>
    Public NotInheritable Class ReportOutputGlobal

        Private Shared ReadOnly _values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Sets the output value of the named global.
        ''' </summary>
        Public Shared Sub SetGlobal(ByVal name As String, ByVal value As String)
            SyncLock _values
                _values(name) = value
            End SyncLock
        End Sub

        ''' <summary>
        ''' Forgets every global value.
        ''' </summary>
        Public Shared Sub Clear()
            SyncLock _values
                _values.Clear()
            End SyncLock
        End Sub

        ''' <summary>
        ''' The text with each [Name] of a global set here replaced by the global's value; other
        ''' bracketed text stays as it is.
        ''' </summary>
        Public Shared Function ParseGlobals(ByVal text As String) As String
            If String.IsNullOrEmpty(text) Then Return text
            SyncLock _values
                Return System.Text.RegularExpressions.Regex.Replace(text, "\[([^\[\]]+)\]",
                    Function(match As System.Text.RegularExpressions.Match)
                        Dim value As String = Nothing
                        If _values.TryGetValue(match.Groups(1).Value, value) Then Return value
                        Return match.Value
                    End Function)
            End SyncLock
        End Function

    End Class

    ''' <summary>
    ''' Text helpers of the report output.
    ''' </summary>
    Public Module ReportOutputText

        ''' <summary>
        ''' Decodes inline XSLT that a text holds in encoded form (&amp;lt;xsl:... &amp;gt;) back to
        ''' markup.
        ''' </summary>
        <Extension()>
        Public Function DecodeInlineXSLT(ByVal text As String) As String
            If String.IsNullOrEmpty(text) Then Return text
            Return System.Net.WebUtility.HtmlDecode(text)
        End Function

    End Module

End Namespace
