Option Explicit On
Option Strict On


Namespace UtilityLibrary

	''' <summary>
	''' Converts plain text into HTML, wrapping each line in its own paragraph tag.
	''' </summary>
	Public Class TextToHTML

#Region "Member Variables"
		''' <summary>
		''' Text that starts with one of these list tags, followed by a line break, matches an empty
		''' case in ToHtmlWithFormatting, so nothing is appended for it.
		''' </summary>
		Private _DefinitionListStartTag As String = "<dl>"

		Private _OrderedListStartTag As String = "<ol>"

		Private _UnorderedListStartTag As String = "<ul>"
#End Region

#Region "Methods"
		''' <summary>
		''' Formatting is on by default.
		''' </summary>
		Public Function ToHtml(ByVal Text As String) As String
			Return ToHtml(Text, True)
		End Function

		''' <summary>
		''' Null text gives an empty string. The CrLf added below ensures the last line has a
		''' terminator. Even empty text then yields one empty paragraph.
		''' </summary>
		Public Function ToHtml(ByVal Text As String, ByVal DoFormatting As Boolean) As String
			Dim Result As New System.Text.StringBuilder

			' If Arguments are valid.
			If Text IsNot Nothing Then
				' Add a line feed to the end to ensure last line is processed.
				Text = Text & ControlChars.CrLf

				' When DoFormatting is false, the list-tag check is skipped and every line becomes
				' a paragraph.
				If DoFormatting Then
					ToHtmlWithFormatting(Text, Result, False)
				Else
					ToHtmlLinesOnly(Text, Result, False)
				End If
			End If

			Return Result.ToString
		End Function
#End Region

        Private Sub ToHtmlLinesOnly(ByVal Text As String, ByVal Result As System.Text.StringBuilder, ByVal doFormattingBlocks As Boolean)
            ' Each paragraph id uses the character offset where its line starts, not the line
            ' number. For example, "ab" CrLf "cd" gives ids p0 and p4.
            Dim Index As Integer = 0
            Dim Terminator As Integer = 0
            Dim CurrentChar As Char

            ' Output Any Text.
            Do
                ' Wrap all Lines in Paragraph tags.
                Result.Append("<p id=" & Chr(34) & "p" & Index & Chr(34) & ">".ToString())
                CurrentChar = Text.Chars(Index)

                ' Find the end of the Line.
                Do While ((CurrentChar <> vbCr) AndAlso (CurrentChar <> vbLf))
                    ' Move to Next Character.
                    Index += 1
                    ' Stops the scan at the end of the string when a line has no terminator.
                    If Index >= Text.Length Then
                        Exit Do
                    End If
                    CurrentChar = Text.Chars(Index)
                Loop

                ' Add the Line to output.
                Result.Append(System.Net.WebUtility.HtmlEncode(Text.Substring(Terminator, Index - Terminator)))
                Result.AppendLine("</p>")

                ' Move to Next Character to determine if it is a "CRLF".
                Index += 1
                ' Stops when the break was the final character, so the trailing CrLf does not
                ' produce an extra empty paragraph.
                If Index >= Text.Length Then
                    Exit Do
                End If

                    ' Handle carriage returns and line breaks.
                If CurrentChar = vbCr AndAlso Text.Chars(Index) = vbLf Then
                    ' break pair
                    Index += 1
                    ' A CR followed by LF counts as one break. A lone CR or LF also ends a line,
                    ' so two lone breaks in a row give an empty paragraph.
                    If Index >= Text.Length Then
                        Exit Do
                    End If
                End If
                CurrentChar = Text.Chars(Index)

                ' Set the Next Line Start.
                Terminator = Index

                ' Loop until the End of String.
            Loop While (Index < Text.Length)
        End Sub

        ''' <summary>
        ''' Each tag is tested with CrLf, LF and CR after it, because any of the three can end the
        ''' tag line.
        ''' </summary>
        Private Sub ToHtmlWithFormatting(ByVal Text As String, ByVal Result As System.Text.StringBuilder, ByVal doFormattingBlocks As Boolean)
            Select Case True
                Case Text.StartsWith(_DefinitionListStartTag & ControlChars.CrLf)
                Case Text.StartsWith(_DefinitionListStartTag & ControlChars.Lf)
                Case Text.StartsWith(_DefinitionListStartTag & ControlChars.Cr)
                Case Text.StartsWith(_OrderedListStartTag & ControlChars.CrLf)
                Case Text.StartsWith(_OrderedListStartTag & ControlChars.Lf)
                Case Text.StartsWith(_OrderedListStartTag & ControlChars.Cr)
                Case Text.StartsWith(_UnorderedListStartTag & ControlChars.CrLf)
                Case Text.StartsWith(_UnorderedListStartTag & ControlChars.Lf)
                Case Text.StartsWith(_UnorderedListStartTag & ControlChars.Cr)
                Case Else
                    ' Try for next Deeper Level.
                    ToHtmlLinesOnly(Text, Result, doFormattingBlocks)
            End Select
        End Sub

	End Class

End Namespace
