Imports System.Drawing.Text

''' <summary>
''' The character map's helpers: the installed fonts, the glyph images of a font and the HTML that
''' inserts characters in that font.
''' </summary>
Public NotInheritable Class CharGridUtils

    ''' <summary>
    ''' The characters shown when no others are asked for: printable ASCII and Latin-1.
    ''' </summary>
    Private Const FIRST_CHAR As Integer = &H20
    Private Const LAST_CHAR As Integer = &HFF

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Fills the list with the names of the installed font families and selects the first.
    ''' </summary>
    Public Shared Sub AddFonts(ByVal cboFonts As ComboBox)
        cboFonts.Items.Clear()
        Using fonts As New InstalledFontCollection()
            For Each family As FontFamily In fonts.Families
                If family.IsStyleAvailable(FontStyle.Regular) Then
                    cboFonts.Items.Add(family.Name)
                End If
            Next
        End Using
        If cboFonts.Items.Count > 0 Then
            cboFonts.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' One square image of intSize pixels per character of sChars (or of the default range when
    ''' sChars is empty), drawn in the font named sFontName. A character that can't be seen
    ''' (a control character or white space) gets Nothing in its place.
    ''' </summary>
    Public Shared Function GetFontImages(ByVal intSize As Integer, ByVal sChars As String, ByVal sFontName As String) As Image()
        If String.IsNullOrEmpty(sChars) Then
            Dim chars As New System.Text.StringBuilder()
            For code As Integer = FIRST_CHAR To LAST_CHAR
                chars.Append(ChrW(code))
            Next
            sChars = chars.ToString()
        End If

        Dim images(sChars.Length - 1) As Image
        Dim size As Integer = Math.Max(intSize, 1)
        Using oFont As New Font(sFontName, Math.Max(size * 0.6F, 1.0F), FontStyle.Regular, GraphicsUnit.Pixel)
            Using format As New StringFormat()
                format.Alignment = StringAlignment.Center
                format.LineAlignment = StringAlignment.Center
                For i As Integer = 0 To sChars.Length - 1
                    Dim c As Char = sChars(i)
                    If Char.IsControl(c) OrElse Char.IsWhiteSpace(c) Then Continue For
                    Dim bmp As New Bitmap(size, size)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        g.TextRenderingHint = TextRenderingHint.AntiAlias
                        g.DrawString(c.ToString(), oFont, Brushes.Black, New RectangleF(0, 0, size, size), format)
                    End Using
                    ' The image carries its character, so a grid cell showing it can tell which it is.
                    bmp.Tag = c
                    images(i) = bmp
                Next
            End Using
        End Using
        Return images
    End Function

    ''' <summary>
    ''' The HTML for the characters in the font: a span naming the font, each character outside
    ''' printable ASCII written as a numeric entity.
    ''' </summary>
    Public Shared Function FontHtmlString(ByVal oFont As Object, ByVal sChars As String) As String
        Dim html As New System.Text.StringBuilder()
        For Each c As Char In If(sChars, String.Empty)
            If AscW(c) < &H20 OrElse AscW(c) > &H7E OrElse "<>&""'".IndexOf(c) >= 0 Then
                html.Append("&#").Append(AscW(c)).Append(";")
            Else
                html.Append(c)
            End If
        Next
        Return "<span style=""font-family: '" & Convert.ToString(oFont) & "'"">" & html.ToString() & "</span>"
    End Function

End Class
