Namespace DataReportEngine
    ''' <summary>
    ''' Holds only Shared helpers. NotInheritable and the private constructor mean it can never be
    ''' subclassed or instantiated.
    ''' </summary>
    Public NotInheritable Class StringExtensions

        ''' <summary>
        ''' Private so no instance can be created; call every member through the class name. LTrim
        ''' and RTrim reuse names from the Microsoft.VisualBasic Strings module. Unqualified calls
        ''' inside this class bind to these members, so reaching the module versions here needs
        ''' Strings.LTrim or Strings.RTrim.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Removes extra space return characters (i.e., spaces, tabs, newlines).
        ''' </summary>
        Public Shared Function TrimWhiteSpace(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Removes all return characters (i.e., spaces, tabs, newlines) from a string.
        ''' </summary>
        Public Shared Function RemoveWhitespaces(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Fixes line breaks by adding an <BR /> tag in place of the \n, \r, \r\n character(s).
        ''' </summary>
        Public Shared Function FixLineBreakForWeb(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Fixes tabs by adding four &amp;nbsp; 's in place of tab(s).
        ''' </summary>
        Public Shared Function FixTabsForWeb(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Fixes spaces by adding an &amp;nbsp; in place of space(s).
        ''' </summary>
        Public Shared Function FixSpaceForWeb(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Compresses a String.
        ''' </summary>
        Public Shared Function Compress(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Decompresses a String.
        ''' </summary>
        Public Shared Function Decompress(ByVal sText As String) As String

        End Function

        ''' <summary>
        ''' Gets whether the String is in RTF Format.
        ''' </summary>
        Public Shared Function IsRTFText(ByVal sText As String) As Boolean

        End Function

        ''' <summary>
        ''' Gets the Class DataFormat based on the String content.
        ''' </summary>
        Public Shared Function GetDataFormat(ByVal sText As String) As String

        End Function


        ''' <summary>
        ''' Replaces Non Printable Characters in Data with the Replace Character.
        ''' </summary>
        Public Shared Function ReplaceNonPrintableCharacters(ByVal sText As String, ByVal cReplace As Char) As String

        End Function

#Region " LSet Functions "

        ''' <summary>
        ''' Left Trims a String by a number of Characters.
        ''' </summary>
        Public Shared Function LTrim(ByVal sText As String, ByVal nLength As Integer) As String

        End Function

        ''' <summary>
        ''' Left Pads a String with specified PadCharacter for the specified PadLength.
        ''' </summary>
        Public Shared Function LPad(ByVal sText As String, ByVal nLength As Integer, ByVal cPad As Char) As String

        End Function

        ''' <summary>
        ''' Left Pads a String with specified PadCharacters for the specified PadLength.
        ''' </summary>
        Public Shared Function LPad(ByVal sText As String, ByVal nLength As Integer, ByVal sPad As String) As String

        End Function

#End Region

#Region " RSet Functions "

        ''' <summary>
        ''' Right Trims a String by a number of Characters.
        ''' </summary>
        Public Shared Function RTrim(ByVal sText As String, ByVal nLength As Integer) As String

        End Function


        ''' <summary>
        ''' Right Pads a String with specified PadCharacters for the specified PadLength.
        ''' </summary>
        Public Shared Function RPad(ByVal sText As String, ByVal nLength As Integer, ByVal cPad As Char) As String

        End Function

        ''' <summary>
        ''' Right Pads a String with specified PadCharacters for the specified PadLength.
        ''' </summary>
        Public Shared Function RPad(ByVal sText As String, ByVal nLength As Integer, ByVal sPad As String) As String

        End Function

#End Region

    End Class
End Namespace
