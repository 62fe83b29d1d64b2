#Disable Warning IDE1006 ' Naming Styles
Namespace UtilityLibrary

    Public Class WordWrapper

        Public Shared Function Wrap(ByVal str As String, ByVal len As Integer) As String
            Return Wrap(str, len, vbCrLf)
        End Function

        ''' <summary>
        ''' Breaks the text at spaces into lines of at most len characters, a longer word cut into
        ''' pieces; overflow is put between the lines.
        ''' </summary>
        Public Shared Function Wrap(ByVal str As String, ByVal len As Integer, ByVal overflow As String) As String
            Return String.Join(overflow, SplitLines(str, len))
        End Function

        ''' <summary>
        ''' Private, so only the Wrap overloads here can call it. The parameter is Object, so any
        ''' value type-checks.
        ''' </summary>
        Private Shared Function SplitLines(ByVal str As Object, ByVal len As Integer) As String()
            ' The text's own line breaks stay; each of its lines is filled word by word.
            Dim lines As New List(Of String)
            For Each line As String In Convert.ToString(str).Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
                Dim current As String = ""
                For Each word As String In SplitWords(line, len)
                    If current.Length = 0 Then
                        current = word
                    ElseIf current.Length + 1 + word.Length <= len Then
                        current &= " " & word
                    Else
                        lines.Add(current)
                        current = word
                    End If
                Next
                lines.Add(current)
            Next
            Return lines.ToArray()
        End Function

        Private Shared Function SplitWords(ByVal str As Object, ByVal len As Integer) As String()
            Dim words As New List(Of String)
            For Each word As String In Convert.ToString(str).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Do While len > 0 AndAlso word.Length > len
                    words.Add(word.Substring(0, len))
                    word = word.Substring(len)
                Loop
                words.Add(word)
            Next
            Return words.ToArray()
        End Function

    End Class

End Namespace
#Enable Warning IDE1006 ' Naming Styles
