#Region " Imports "

Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports RtfPipe

#End Region

Namespace UtilityLibrary

    ''' <summary>
    ''' String extensions class.
    ''' </summary>
    Public NotInheritable Class StringExtensions

#Region " Constructors "

        Private Sub New()
        End Sub

#End Region

#Region " Public Methods "

        ''' <summary>
        ''' Trims the leading and trailing whitespaces from the String.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The Formatted String. </returns>
        Public Shared Function TrimWhiteSpace(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            Return Text.Trim

        End Function

        ''' <summary>
        ''' Removes Whitespaces from the String.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The String without whitespaces. </returns>
        Public Shared Function RemoveWhitespaces(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            Return Regex.Replace(Text, "\s+", String.Empty)

        End Function

        ''' <summary>
        ''' Fixes the string for Web.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The String. </returns>
        Public Shared Function FixLineBreakForWeb(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            Return Text.Replace("\n", vbLf)

        End Function

        ''' <summary>
        ''' Fixes the tabs for Web.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The String. </returns>
        Public Shared Function FixTabsForWeb(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            Return Text.Replace(vbTab, "&nbsp;&nbsp;")

        End Function

        ''' <summary>
        ''' Fixes the spaces for web.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns> The String. </returns>
        Public Shared Function FixSpaceForWeb(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            Return Text.Replace(" ", "&nbsp;")

        End Function

        ''' <summary>
        ''' Compresses the String.
        ''' Save this compressed string into the file.
        ''' </summary>
        ''' <param name="Text"> The String to compress. </param>
        ''' <returns> The Compressed String. </returns>
        Public Shared Function Compress(ByVal Text As String) As String

            Dim vCompressed As String

            'Create memory stream for the compressed stream
            Using ms As New MemoryStream()

                'Create the compressed stream containing your uncompressed string
                Using cs As New DeflateStream(ms, CompressionMode.Compress, True)
                    Dim bdata As Byte() = Encoding.UTF8.GetBytes(Text)
                    cs.Write(bdata, 0, bdata.Length)
                End Using

                'At this point ms contains the compressed string
                vCompressed = Convert.ToBase64String(ms.ToArray())
                'Since my main goal is to return this as String 

            End Using 'ms

            Return vCompressed

        End Function

        ''' <summary>
        ''' Decompress the String.
        ''' </summary>
        ''' <param name="Text"> The String to Decompress. </param>
        ''' <returns> The Decompressed String. </returns>
        Public Shared Function Decompress(ByVal Text As String) As String

            Dim uncompressedString As String

            'Reading back the compressed string
            Using ms2 As New MemoryStream(Convert.FromBase64String(Text))

                'Creating an auxiliary memory stream
                'to receive the uncompressed data
                Using ms3 As New MemoryStream()

                    'Filling ms3 with uncompressed data
                    Using cds As New DeflateStream(ms2, CompressionMode.Decompress)
                        cds.CopyTo(ms3)
                    End Using

                    uncompressedString = Encoding.UTF8.GetString(ms3.ToArray())
                End Using 'ms3
            End Using 'ms2

            Return uncompressedString

        End Function

        ''' <summary>
        ''' Determines whether Text is in RTF format.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <returns>
        ''' <c>True</c> if Text is RTF text; otherwise, <c>False</c>.
        ''' </returns>
        Public Shared Function IsRTFText(ByVal Text As String) As Boolean

            If String.IsNullOrWhiteSpace(Text) Then
                Return False
            End If

            Using tbx As New RichTextBox()
                Try
                    tbx.Rtf = Text
                Catch ex As ArgumentException
                    Return False
                End Try
                Return tbx.Text <> Text
            End Using

        End Function

        ''' <summary>
        ''' Gets the Format of Text.
        ''' </summary>
        ''' <param name="Text"> The Text String. </param>
        ''' <returns> The Text Format. </returns>
        ''' <remarks>
        ''' RTF  = "{\rt",
        ''' RTFX = "[\rt",
        ''' SYN  = "{syn",
        ''' DAT  = "|Data|",
        ''' HTML = "<html",
        ''' XML  = "<?xml",
        ''' PLAIN = Everything Else that doesn't fit these classifications.
        ''' If Text is blank then it's PLAIN.
        ''' </remarks>
        Public Shared Function GetDataFormat(ByVal Text As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return "PLAIN"
            End If

            If Text.StartsWith("{\rt", True, Nothing) Then
                Return "RTF"
            End If

            If Text.StartsWith("[\rt", True, Nothing) Then
                Return "RTFX"
            End If

            If Text.StartsWith("{syn", True, Nothing) Then
                Return "SYN"
            End If

            If Text.StartsWith("|Data|", True, Nothing) Then
                Return "DAT"
            End If

            If Text.StartsWith("<html", True, Nothing) Then
                Return "HTML"
            End If

            If Text.StartsWith("<?xml", True, Nothing) Then
                Return "XML"
            End If

            Return "PLAIN"

        End Function

        ''' <summary>
        ''' Replaces Non Printable Characters in the input string.
        ''' </summary>
        ''' <param name="Text"> The Input String. </param>
        ''' <param name="ReplaceChar"> The Replace Character. </param>
        ''' <returns> The Text without Non Printable Characters. </returns>
        Public Shared Function ReplaceNonPrintableCharacters(ByVal Text As String, _
                                                             ByVal ReplaceChar As Char) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            For Each ch As Char In Text

                If Not Char.IsWhiteSpace(ch) AndAlso _
                   Not Char.IsLetterOrDigit(ch) AndAlso _
                   Not Char.IsNumber(ch) AndAlso _
                   Not Char.IsPunctuation(ch) AndAlso _
                   Not Char.IsSymbol(ch) AndAlso _
                   Not Char.IsUpper(ch) Then

                    Text = Text.Replace(ch, ReplaceChar)

                End If

            Next

            Return Text

        End Function

        ''' <summary>
        ''' Returns a System.String containing the original string 
        ''' with the leading string characters removed.
        ''' </summary>
        ''' <param name="Text"> The Input String </param>
        ''' <param name="Length"> The Length. </param>
        ''' <returns> The Trimmed String. </returns>
        Public Shared Function LTrim(ByVal Text As String, _
                                     ByVal Length As Integer) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 OrElse Length > Text.Length Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Return Text.Substring(Length)

        End Function

        ''' <summary>
        ''' returns a System.String containing the original string 
        ''' aligned to the left with any whitespaces added to the right.
        ''' </summary>
        ''' <param name="Text"> The Input string. </param>
        ''' <param name="Length"> The number of characters in the resulting string, 
        ''' equal to the number of original characters
        ''' plus any left whitespaces.</param>
        ''' <param name="PadChar">A Unicode padding character.</param>
        ''' <returns>
        ''' A System.String containing the original string aligned to the left with 
        ''' any necessary padding character appended to the right to 
        ''' achieve a total string length of Length.
        ''' </returns>
        Public Shared Function LPad(ByVal Text As String, _
                                    ByVal Length As Integer, _
                                    ByVal PadChar As Char) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Return Text.PadLeft(Length, PadChar)

        End Function

        ''' <summary>
        ''' returns a System.String containing the original string 
        ''' aligned to the left with any whitespaces added to the right.
        ''' </summary>
        ''' <param name="Text"> The Input string. </param>
        ''' <param name="Length"> The number of characters in the resulting string, 
        ''' equal to the number of original characters
        ''' plus any left whitespaces.</param>
        ''' <param name="PadString"> The specified System.String.
        ''' pass a System.String.Empty (or ""), If you do not specify a whitespace. </param>
        ''' <returns>
        ''' A System.String containing the original string aligned to the left with 
        ''' any necessary padding string appended to the right to 
        ''' achieve a total string length of Length.
        ''' </returns>
        Public Shared Function LPad(ByVal Text As String, _
                                    ByVal Length As Integer, _
                                    ByVal PadString As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Dim vPad As New StringBuilder()
            Do While Not String.IsNullOrEmpty(PadString) AndAlso vPad.Length < Length - Text.Length
                vPad.Append(PadString)
            Loop
            If vPad.Length > Math.Max(0, Length - Text.Length) Then vPad.Length = Length - Text.Length

            Return vPad.ToString() & Text

        End Function

        ''' <summary>
        ''' Returns a System.String containing the original string with the 
        ''' trailing Length string characters removed.
        ''' </summary>
        ''' <param name="Text"> The Input String </param>
        ''' <param name="Length"> The Length. </param>
        ''' <returns> The Trimmed String. </returns>
        Public Shared Function RTrim(ByVal Text As String, _
                                     ByVal Length As Integer) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 OrElse Length > Text.Length Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Return Text.Substring(0, Text.Length - Length)

        End Function

        ''' <summary>
        ''' returns a System.String containing the original string 
        ''' aligned to the right with any whitespaces added to the left.
        ''' </summary>
        ''' <param name="Text"> The Input string. </param>
        ''' <param name="Length"> The number of characters in the resulting string, 
        ''' equal to the number of original characters
        ''' plus any right whitespaces.</param>
        ''' <param name="PadChar">A Unicode padding character.</param>
        ''' <returns>
        ''' A System.String containing the original string aligned to the right with 
        ''' any necessary padding character appended to the left to 
        ''' achieve a total string length of Length.
        ''' </returns>
        Public Shared Function RPad(ByVal Text As String, _
                                    ByVal Length As Integer, _
                                    ByVal PadChar As Char) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Return Text.PadRight(Length, PadChar)

        End Function

        ''' <summary>
        ''' returns a System.String containing the original string 
        ''' aligned to the right with any whitespaces added to the left.
        ''' </summary>
        ''' <param name="Text"> The Input string. </param>
        ''' <param name="Length"> The number of characters in the resulting string, 
        ''' equal to the number of original characters
        ''' plus any right whitespaces.</param>
        ''' <param name="PadString"> The specified System.String.
        ''' pass a System.String.Empty (or ""), If you do not specify a whitespace. </param>
        ''' <returns>
        ''' A System.String containing the original string aligned to the right with 
        ''' any necessary padding string appended to the left to 
        ''' achieve a total string length of Length.
        ''' </returns>
        Public Shared Function RPad(ByVal Text As String, _
                                    ByVal Length As Integer, _
                                    ByVal PadString As String) As String

            If String.IsNullOrWhiteSpace(Text) Then
                Return Nothing
            End If

            If Length < 0 Then
                Throw New ArgumentOutOfRangeException("Length", "Out of range.")
            End If

            Dim vPad As New StringBuilder()
            Do While Not String.IsNullOrEmpty(PadString) AndAlso vPad.Length < Length - Text.Length
                vPad.Append(PadString)
            Loop
            If vPad.Length > Math.Max(0, Length - Text.Length) Then vPad.Length = Length - Text.Length

            Return Text & vPad.ToString()

        End Function

#End Region

    End Class

End Namespace
