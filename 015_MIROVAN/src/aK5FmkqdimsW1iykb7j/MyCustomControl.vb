' Shared helpers that take a control typed as Object, test whether it is a ComboBox, TextBox or
' RichTextBox, and read or edit its text. They wrap or trim text, clear it, and fetch the current
' line through selectCurLine. A ComboBox is handled through its whole Text, while the text boxes
' are handled through their current selection. An argument of any other type, or Nothing, falls
' through every branch, because TypeOf Nothing Is Object is False. The control is then left
' unchanged, and the functions return Nothing.
Imports MIROVAN
Imports System
Imports System.Security
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Namespace Global.aK5FmkqdimsW1iykb7j


Friend Class MyCustomControl

    Public Sub New()
    End Sub

    Public Shared Sub infTxt(e As Object)
        ' Clears the control exactly as clrCmbAndTxtBx does, which includes emptying a ComboBox's
        ' item list.
        Call clrCmbAndTxtBx(e)
    End Sub


    Public Shared Sub resetComboWidth(ByRef cmb As System.Windows.Forms.ComboBox)
    End Sub

    ''' <summary>
    ''' Only a TextBox yields a line. The separator p, vbCrLf by default, is passed to selectCurLine
    ''' together with an empty id string; any other control gives Nothing.
    ''' </summary>
    Public Shared Function textBxCurLineContent(e As Object, Optional p As String = vbCrLf) As String
        If TypeOf e Is System.Windows.Forms.TextBox Then
            Dim txt As System.Windows.Forms.TextBox = CType(e, System.Windows.Forms.TextBox)
            Dim id As String = ""
            Dim kk As String = selectCurLine(txt, id, p)
            Return kk
        Else
            Return Nothing
        End If
    End Function

    '' wraps the text content with p on both sides
    Public Shared Sub wrapTxt(e As Object, Optional p As String = "")
        Dim pr As Object = e
        If TypeOf pr Is Object Then
            ' A ComboBox has its whole Text wrapped, while a text box has only its selection
            ' wrapped, replaced in place. For example, p = "*" turns the selection abc into *abc*.
            ' With the default empty p, the text is rewritten unchanged, and an empty text or
            ' selection is skipped.
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                If CType(e, System.Windows.Forms.ComboBox).Text <> "" Then
                    CType(e, System.Windows.Forms.ComboBox).Text = p & CType(e, System.Windows.Forms.ComboBox).Text & p
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
                If CType(e, System.Windows.Forms.TextBox).SelectedText <> "" Then
                    CType(e, System.Windows.Forms.TextBox).SelectedText = p & CType(e, System.Windows.Forms.TextBox).SelectedText & p
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then
                If CType(e, System.Windows.Forms.RichTextBox).SelectedText <> "" Then
                    CType(e, System.Windows.Forms.RichTextBox).SelectedText = p & CType(e, System.Windows.Forms.RichTextBox).SelectedText & p
                End If

            End If

        End If
    End Sub


    Public Shared Sub leftTrimTxt(e As Object, Optional p As String = "", Optional s As String = "", Optional x As Boolean = False)
        ' The marker is p followed by a space, so with the default empty p the cut happens at the
        ' first space.
        p = p & " "
        Dim pr As Object = e
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                If CType(e, System.Windows.Forms.ComboBox).Text <> "" Then
                    ' Keeps the trimmed text before the first marker: with p empty, " foo bar "
                    ' becomes "foo". If the marker is absent and s is non-empty, the cut is made
                    ' at s instead. If neither occurs, the text is left as it was, untrimmed.
                    If (CType(e, System.Windows.Forms.ComboBox).Text).Trim.Contains(p) = True Then
                        CType(e, System.Windows.Forms.ComboBox).Text = (CType(e, System.Windows.Forms.ComboBox).Text).Trim.Substring(0, (CType(e, System.Windows.Forms.ComboBox).Text).Trim.IndexOf(p))
                    ElseIf s <> "" AndAlso (CType(e, System.Windows.Forms.ComboBox).Text).Trim.Contains(s) = True Then
                        CType(e, System.Windows.Forms.ComboBox).Text = (CType(e, System.Windows.Forms.ComboBox).Text).Trim.Substring(0, (CType(e, System.Windows.Forms.ComboBox).Text).Trim.IndexOf(s))
                    End If
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
                ' Same rule, applied to the selection only. The result replaces the selected text,
                ' so text outside the selection is kept.
                If CType(e, System.Windows.Forms.TextBox).SelectedText <> "" Then
                    If CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.Contains(p) = True Then
                        CType(e, System.Windows.Forms.TextBox).SelectedText = CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.Substring(0, CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.IndexOf(p))
                    ElseIf s <> "" AndAlso CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.Contains(s) = True Then
                        CType(e, System.Windows.Forms.TextBox).SelectedText = CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.Substring(0, CType(e, System.Windows.Forms.TextBox).SelectedText.Trim.IndexOf(s))
                    End If
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then
                If CType(e, System.Windows.Forms.RichTextBox).SelectedText <> "" Then
                    If CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.Contains(p) = True Then
                        ' Same rule for a RichTextBox selection. The replacement text takes the
                        ' place of the selection.
                        CType(e, System.Windows.Forms.RichTextBox).SelectedText = CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.Substring(0, CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.IndexOf(p))
                    ElseIf s <> "" AndAlso CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.Contains(s) = True Then
                        CType(e, System.Windows.Forms.RichTextBox).SelectedText = CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.Substring(0, CType(e, System.Windows.Forms.RichTextBox).SelectedText.Trim.IndexOf(s))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns selectCurLine's result for a non-empty combo text or a non-empty text-box selection.
    ''' Otherwise the function ends without a Return and yields Nothing.
    ''' </summary>
    Public Shared Function isControlTex(e As Object, Optional x As Boolean = False) As String

        Dim pr As Object = e
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                ' A throwaway TextBox carries the combo's text, its one line, so selectCurLine gets a
                ' text box rather than the combo.
                Dim id As New System.Windows.Forms.TextBox
                If DirectCast(pr, System.Windows.Forms.ComboBox).Text <> "" Then
                    ' Clears the selection and moves the caret to the first space in the combo
                    ' text, or to 0 when there is none. The combo keeps this caret after the call.
                    DirectCast(pr, System.Windows.Forms.ComboBox).SelectionLength = 0
                    DirectCast(pr, System.Windows.Forms.ComboBox).SelectionStart = Math.Max(0, DirectCast(pr, System.Windows.Forms.ComboBox).Text.IndexOf(" "))
                    id.Text = DirectCast(pr, System.Windows.Forms.ComboBox).Text
                    Return (selectCurLine(id, ""))
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
                ' A TextBox with a selection goes to selectCurLine with an empty second argument.
                ' A RichTextBox with a selection gets a single space instead.
                If DirectCast(pr, System.Windows.Forms.TextBox).SelectedText <> "" Then
                    Return (selectCurLine(e, ""))
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then
                Dim rxText As System.Windows.Forms.RichTextBox = CType(e, RichTextBox)
                If DirectCast(pr, System.Windows.Forms.RichTextBox).SelectedText <> "" Then
                    Return (selectCurLine(rxText, " "))
                End If
            End If
        End If

    End Function

    Public Shared Function GetControlString(e As Object, Optional p As String = "", Optional s As Boolean = False) As String
        Return Nothing
    End Function

    Public Shared Function GetControlObject(e As Object, Optional p As String = "", Optional s As Boolean = False) As Object
        Return Nothing
    End Function

    ''etext is the text in the  control to be used to perform the selection and matching
    ''            the findData is the information to be used in matching the other control  text 
    ''            the seledData is used 

    Public Shared Function findSelText(etext As Object, findData As Object, seledData As Object, Optional matchFind As Boolean = False) As String
        ' If matchFind=true then you match from the find data and select in the find data 

        Dim pr, syr As Object
        pr = etext

        syr = findData

        ' No branch assigns a return value, so every call returns Nothing and leaves the controls
        ' untouched.
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then

            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
                If DirectCast(pr, System.Windows.Forms.TextBox).SelectedText <> "" Then

                ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then
                    If DirectCast(pr, System.Windows.Forms.RichTextBox).SelectedText <> "" Then

                    End If
                End If
            End If
        End If

    End Function

    Public Shared Sub ReplaceControlText(ByRef e As Object, ByRef p As Object, ByRef s As Object, Optional ByRef x As Boolean = False, Optional ByRef y As Object = Nothing, Optional ByRef z As Boolean = False)
    End Sub

    Public Shared Sub UpdateControl(ByRef e As Object, Optional p As Boolean = True)
    End Sub

    ''' <summary>
    ''' For a TextBox or RichTextBox with any text, this calls selectCurLine with its default
    ''' arguments and discards the result. A ComboBox is only tested. e.Text is resolved at run time
    ''' because e is typed Object.
    ''' </summary>
    Public Shared Sub rpc(ByRef e As Object)
        Dim pr As Object = e
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                If e.Text <> "" Then
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then

                If e.Text <> "" Then

                    Call selectCurLine(e)

                End If
            ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then

                If e.Text <> "" Then

                    Call selectCurLine(e)

                End If
            End If
        End If
    End Sub

    Public Shared Sub gcwrd(ByRef e As Object)
        Dim pr As Object = e
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                Dim d As System.Windows.Forms.ComboBox = CType(e, System.Windows.Forms.ComboBox)
                If d.SelectedText <> "" Then
                    If d.Text.Contains(d.SelectedText) = True Then

                        If d.Text.IndexOf(d.SelectedText) + 1 = d.SelectedText.Length Then

                        Else

                        End If
                    End If
                End If
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
            End If
        End If

    End Sub

    Public Shared Sub ResetControl(ByRef e As Object)
    End Sub

    Public Shared Function IndexOfText(e As Object, p As Object) As Integer
        Return 0
    End Function

    Public Shared Function GetLineStart(e As Object, p As Integer) As Integer
        Return 0
    End Function

    Public Shared Function GetLineEnd(e As Object, p As Integer) As Integer
        Return 0
    End Function

    Public Shared Sub AdjustIndex(ByRef e As Integer, Optional p As String = "")
    End Sub

    Public Shared Function GetListPosition(e As Object, Optional p As Integer = -1) As Integer
        Return 0
    End Function

    '' clears both combobox and textbox of the content 
    Public Shared Sub clrCmbAndTxtBx(e As Object)
        Dim pr As Object = e
        If TypeOf pr Is Object Then
            If TypeOf pr Is System.Windows.Forms.ComboBox Then
                ' A ComboBox loses its item list as well as its text. Its selection is collapsed
                ' to the start so that no stale range remains.
                DirectCast(pr, System.Windows.Forms.ComboBox).Items.Clear()
                DirectCast(pr, System.Windows.Forms.ComboBox).Text = ""
                DirectCast(pr, System.Windows.Forms.ComboBox).SelectionLength = 0
                DirectCast(pr, System.Windows.Forms.ComboBox).SelectionStart = 0
            ElseIf TypeOf pr Is System.Windows.Forms.TextBox Then
                DirectCast(pr, System.Windows.Forms.TextBox).Text = ""
            ElseIf TypeOf pr Is System.Windows.Forms.RichTextBox Then
                ' RichTextBox.Clear removes all text, while a MarkupTextBox only has its Text set
                ' to empty.
                DirectCast(pr, System.Windows.Forms.RichTextBox).Clear()
            ElseIf TypeOf pr Is MIROVAN.EnhControls.MarkupTextBox Then
                DirectCast(pr, MIROVAN.EnhControls.MarkupTextBox).Text = ""
            End If
        End If
    End Sub

    Public Shared Sub SetControlState(e As Object, Optional p As Boolean = True)
    End Sub

    Public Shared Function FindTreeNode(e As Object, p As Object, s As Object, Optional x As Boolean = True, Optional y As Boolean = True, Optional startNode As System.Windows.Forms.TreeNode = Nothing) As System.Windows.Forms.TreeNode
        Return Nothing
    End Function

End Class

End Namespace
