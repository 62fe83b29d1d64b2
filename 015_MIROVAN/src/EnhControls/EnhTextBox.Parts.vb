Imports System.Globalization

Namespace EnhControls

    ''' <summary>
    ''' The number handling of the text box: the decimal symbol, the value, the format, and the
    ''' value a property had before its last change.
    ''' </summary>
    Partial Public Class EnhTextBox

        Private m_oOldValue As Object

        ''' <summary>
        ''' Keeps the value a property had before it changes.
        ''' </summary>
        Private Sub StoreOldValue(ByVal value As Object)
            m_oOldValue = value
        End Sub

        ''' <summary>
        ''' The text with its decimal point written as the box's decimal symbol; with validate,
        ''' what is no digit, minus sign or decimal symbol is taken out.
        ''' </summary>
        Private Function LocalizeNumbers(ByVal text As String, ByVal validate As Boolean) As String
            If String.IsNullOrEmpty(text) OrElse String.IsNullOrEmpty(m_sRegExp) Then Return text
            text = text.Replace(If(m_sRegExp = ".", ",", "."), m_sRegExp)
            If validate Then text = New String(text.Where(Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse c.ToString() = m_sRegExp).ToArray())
            Return text
        End Function

        ''' <summary>
        ''' The number the text holds, read with the box's decimal symbol; 0 when it holds none.
        ''' </summary>
        Private Function NTBVal2(ByVal text As String) As Double
            If String.IsNullOrEmpty(text) Then Return 0
            Dim invariantText As String = If(String.IsNullOrEmpty(m_sRegExp), text, text.Replace(m_sRegExp, "."))
            Dim number As Double
            If Double.TryParse(invariantText, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return number
            Return 0
        End Function

        ''' <summary>
        ''' Writes the number in the box with FormatString, when the box validates numbers.
        ''' </summary>
        Private Sub ApplyFormat()
            If Not m_bValidation OrElse Not m_bNumeric OrElse String.IsNullOrEmpty(m_sStringFormat) OrElse String.IsNullOrEmpty(txtTextBox.Text) Then Return
            txtTextBox.Text = LocalizeNumbers(NTBVal2(txtTextBox.Text).ToString(m_sStringFormat, CultureInfo.InvariantCulture), False)
        End Sub

        ''' <summary>
        ''' Whether the box is drawn with visual styles, where the button keeps its own alignment.
        ''' </summary>
        Private Shared Function VersionXP2() As Boolean
            Return Application.RenderWithVisualStyles
        End Function

        ''' <summary>
        ''' Selects all of the box's text.
        ''' </summary>
        Public Sub SelectAll()
            txtTextBox.SelectAll()
        End Sub

    End Class

End Namespace
