Imports System.Runtime.InteropServices
Imports System.Web
Imports System.Collections.Specialized

''' <summary>
''' String Extensions module
''' </summary>
'''
Module StringMod
    ''' <summary>
    ''' lstrlenA receives an ANSI copy of the string by reference and counts up to the first null
    ''' character, so StripNulls keeps only the text before that null.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="lstrlenA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function lstrlen(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpString As String) As Integer
    End Function
    ''' <summary>
    '''   Fixes the length of one string against another
    ''' </summary>
    ''' <param name="StrIn">String to fix</param>
    ''' <param name="Length">string to fix against</param>
    ''' <returns>Returns a fixed length string</returns>
    ''' <remarks>If the string is less than length returned string is padded with spaces</remarks>
    Public Function FixLength(StrIn As String, Length As Integer) As String
        ' Cuts or pads with spaces to exactly Length characters. For example, ("abc", 5) gives
        ' "abc  ".
        If Len(StrIn) > Length Then Return Left(StrIn, Length)
        Return StrIn & Space(Length - Len(StrIn))
    End Function

    ''' <summary>
    ''' Provides the ability to pad a string by a certain character repetitions and trim the output
    ''' </summary>
    ''' <param name="StrIn">String to pad</param>
    ''' <param name="Length">The fixed length for the padded string</param>
    ''' <param name="Pad">The character repetitions to pad</param>
    ''' <param name="RightTrimLength">Whether to trim the right of the padded string</param>
    ''' <returns>Returns a padded string with specified trims</returns>
    Public Function PadTrim(StrIn As String, Length As Integer, Optional Pad As String = "", Optional RightTrimLength As Integer = 0) As String
        If String.IsNullOrEmpty(Pad) Then Pad = " "
        ' Padding repeats the whole Pad string, so a Pad longer than one character can make s
        ' longer than Length.
        Dim s = Left(StrIn, Length) & Padding(Length - Len(Left(StrIn, Length)), Pad)
        ' Replaces the last RightTrimLength characters with the first character of Pad. For
        ' example, ("abcdef", 4, "*", 1) gives "abc*", and ("ab", 5, "-", 2) gives "ab---".
        PadTrim = Left(s, Len(s) - RightTrimLength) & New String(CChar(Pad), RightTrimLength)
    End Function

    ''' <summary>
    ''' Quick padding string operator
    ''' </summary>
    ''' <param name="Pad">Length at which to pad</param>
    ''' <param name="Chars">The character to pad with</param>
    ''' <returns>Returns a padded string</returns>
    ''' 
    Public Function Padding(Pad As Integer, Chars As String) As String
        Dim strPad = String.Empty

        ' A Pad of 0 or less returns an empty string. Otherwise the result has Pad * Len(Chars)
        ' characters.
        For x = 1 To Pad
            strPad = strPad & Chars
        Next
        Return strPad
    End Function

    ''' <summary>
    ''' Checks whether the search string is present within the source string, ignoring casing
    ''' </summary>
    ''' <param name="Search">String used to search</param>
    ''' <param name="Source">String in which to search</param>
    ''' <returns>True if there is a like match</returns>
    ''' <remarks>This function roughly equates to the IndexOf method or the InStr function, and is used purely for ease of reading searchStr from source</remarks>
    Public Function StrLike(Search As String, Source As String) As Boolean
        ' CompareMethod.Text makes the search case-insensitive.
        If InStr(1, Source, Search, CompareMethod.Text) = 0 Then Return False
        Return True
    End Function


    ''' <summary>
    ''' Checks wehter the equals string matches the source string by length of equals without case sensitivity
    ''' </summary>
    ''' <param name="Source">String containing the part to check</param>
    ''' <param name="Equals">the string that is equal to part of the source string</param>
    ''' <param name="CompareMode">Whether to use string compare or text compare</param>
    ''' <returns>True if equals matches the source string</returns>
    ''' <remarks>This is slightly different from like as it is used to compare theEQUAL parts of two strings</remarks>
    Public Function StrEquals(Source As String, Equals As String, Optional CompareMode As CompareMethod = CompareMethod.Text) As Boolean
        ' Two null or empty strings count as equal.
        If String.IsNullOrEmpty(Source) AndAlso String.IsNullOrEmpty(Equals) Then Return True
        ' Source is searched only within the first Len(Source) characters of Equals, so this is
        ' true only when Equals starts with Source. For example, ("abc", "ABCdef") gives True in
        ' Text mode, while ("abcd", "abc") gives False.
        If InStr(1, Left(Equals, Len(Source)), Source, CompareMode) = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Drops every character after a nll placeholder is encountered
    ''' </summary>
    ''' <param name="StrIn">string to trim</param>
    ''' <returns>A string without nulls</returns>
    ''' <remarks>As opposed to stripnull, this also drops every character after a genuine null terminator</remarks>
    Public Function TrimNull(StrIn As String) As String
        ' For example, "ab" & vbNullChar & "cd" gives "ab".
        If InStr(StrIn, vbNullChar) > 0 Then Return Left(StrIn, InStr(StrIn, vbNullChar) - 1)
        Return StrIn
    End Function

    ''' <summary>
    ''' This function trims the nulls from a string by measuring it's length (works with null terminated strings)
    ''' </summary>
    ''' <param name="StrIn">The string to strip</param>
    ''' <returns>a string without nulls or nullchars</returns>
    Public Function StripNulls(StrIn As String) As String
        Return Left(StrIn, lstrlen(StrIn))
    End Function

    ''' <summary>
    ''' Chops off a string between a string and the first string occurence
    ''' </summary>
    ''' <param name="StrIn">String to trim</param>
    ''' <param name="Chop">String to chop at, such that Left(,Chop) is lost</param>
    ''' <returns>Trimmed string including chop</returns>
    Public Function LTrimChop(StrIn As String, Chop As String) As String
        Dim n As Integer
        Dim s = String.Empty
        If Not String.IsNullOrEmpty(StrIn) Then
            ' n is the position of Chop's first character, and only that one character is dropped
            ' with the text before it. For example, ("key=value", "=") gives "value", while
            ' ("a=>b", "=>") gives ">b". Null or empty input returns an empty string.
            n = InStr(StrIn, Chop, CompareMethod.Binary)
            If n > 0 Then
                s = Right(StrIn, Len(StrIn) - n)
            Else
                s = StrIn
            End If
        End If
        Return s
    End Function

    ''' <summary>
    ''' Chops off a string at the right hand side of the string's last occurence of the chop string
    ''' </summary>
    ''' <param name="StrIn">String to trim</param>
    ''' <param name="Chop">String to chop at, such that Right(,Chop) is lost</param>
    ''' <returns>Trimmed string including chop</returns>
    Public Function RTrimChop(StrIn As String, Chop As String) As String
        Dim n As Integer
        Dim s As String = String.Empty
        If Not String.IsNullOrEmpty(StrIn) Then
            ' Cuts at the last occurrence, dropping Chop and everything after it. For example,
            ' ("a/b/c", "/") gives "a/b". Null or empty input returns an empty string.
            n = InStrRev(StrIn, Chop, Len(StrIn), CompareMethod.Binary)
            If n > 0 Then
                s = Left(StrIn, n - 1)
            Else
                s = StrIn
            End If
        End If
        Return s
    End Function

    ''' <summary>
    ''' Trims the left part of a string if the left hand side of a string is that character, if not, just returns the original string (trimleftchar)
    ''' </summary>
    ''' <param name="StrIn">String to trim on the left</param>
    ''' <param name="Chop">string or character to trim left</param>
    ''' <returns>Trimmed string</returns>
    Public Function LTrimChar(StrIn As String, Chop As String) As String
        If String.IsNullOrEmpty(StrIn) Then Return StrIn
        ' Only one leading character is compared, so a Chop longer than one character never
        ' matches. Only one occurrence is removed: "//a" gives "/a".
        If Left(StrIn, 1) = Chop Then Return Right(StrIn, Len(StrIn) - 1)
        Return StrIn
    End Function

    ''' <summary>
    ''' Trims the right part of the string if the right hand side of a string is that character, if not, just returns the original string (trimrightchar)
    ''' </summary>
    ''' <param name="StrIn">String to trim on the right</param>
    ''' <param name="Chop">string or character to trim right</param>
    ''' <returns>Trimmed string</returns>
    ''' 
    Public Function RTrimChar(StrIn As String, Chop As String) As String
        If String.IsNullOrEmpty(StrIn) Then Return StrIn
        ' Only one trailing character is compared, so a Chop longer than one character never
        ' matches. Only one occurrence is removed.
        If Right(StrIn, 1) = Chop Then Return Left(StrIn, Len(StrIn) - 1)
        Return StrIn
    End Function

    ''' <summary>
    ''' Combines two collections and returns the combined collection
    ''' </summary>
    ''' <param name="Collection1">Collection to add to</param>
    ''' <param name="Collection2">Collection to add</param>
    ''' <returns>Returns the combined collection</returns>
    ''' <remarks>The collections must contain the same object to be added!</remarks>
    Public Function AddCollections(Collection1, Collection2)

        ' Indexing starts at 1 to match the 1-based VB Collection. Collection1 is changed in place
        ' and also returned.
        For x = 1 To Collection2.Count
            Collection1.Add(Collection2(x))
        Next

        Return Collection1

    End Function

    ''' <summary>
    '''   Strip nulls
    ''' </summary>
    ''' <param name = "StrIn"></param>
    ''' <returns>String</returns>
    ''' <remarks>This function returns the string in front of the discovered null in the source string</remarks>
    Public Function StripNull(ByVal StrIn As String) As String
        ' Any error leaves StripNull unassigned, so the function returns Nothing.
        On Error GoTo ErrHandler
        Dim Strret As String
        Dim lPointer As Integer
        Strret = String.Empty
        lPointer = InStr(StrIn, vbNullChar, CompareMethod.Binary)
        Select Case lPointer
            Case Is > 1
                Strret = Left(StrIn, lPointer - 1)
            Case 1
                Strret = String.Empty
            ' Trimming of spaces applies only when no null is found. Text cut at a null keeps its
            ' spaces.
            Case 0
                Strret = Trim(StrIn)
        End Select
        StripNull = Strret
        Exit Function
ErrHandler:
        Exit Function
    End Function

    ''' <summary>
    '''   Trim completély. 
    ''' </summary>
    ''' <param name = "StrIn"></param>
    ''' <returns>String</returns>
    Public Function TrimComplete(ByVal StrIn As String) As String

        'proves to scan both from left and right, and drops
        'off anything less tahn a valid character, leaving
        'the string trimmed on both ends of embedded nulls

        Dim I As Integer, sChar As String
        Dim sRet As String
        Dim Length As Integer

        sRet = StrIn
        Length = Len(StrIn)

        If String.IsNullOrEmpty(StrIn) Then GoTo exit_hand
        If Length <= 0 Then GoTo exit_hand

        For I = 1 To Length
            sChar = Mid(sRet, I, 1)
            If Asc(sChar) > 32 Then Exit For
        Next
        sRet = Mid(sRet, I)
        Length = Len(sRet)

        If Length > 0 Then
            For I = Length To 1 Step -1
                sChar = Mid(sRet, I, 1)
                If Asc(sChar) > 32 Then Exit For
            Next
        End If
        sRet = Left(sRet, I)

4240:
        TrimComplete = sRet
        Exit Function

' Returns the input unchanged by jumping back to the common exit.
exit_hand:
        sRet = StrIn
        GoTo 4240

    End Function

    ''' <summary>
    '''   Creates a random title for a file and returns the object
    ''' </summary>
    ''' <returns>String</returns>
    Public Function GenerateRandomTitle() As String
        Dim arrChars() As String = _
        ({"a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", _
         "q", "r", "s", "t", "u", "v", "w", "x", "y", "z", "A", "B", "C", "D", "E", "F", _
         "G", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", _
         "W", "X", "Y", "Z"})

        Randomize()

        ' Rnd() is below 1, so Rnd() * UBound rounded by CInt stays within 0 to UBound. Eight
        ' picks give an eight-letter title.
        Return (String.Concat(arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars))),
                              arrChars(CInt(Rnd() * UBound(arrChars)))))
    End Function

    ''' <summary>
    '''   Decode string
    ''' </summary>
    ''' <param name = "StrIn"></param>
    ''' <returns>String</returns>
    Public Function Decrypt(ByVal StrIn As String) As String
        Dim strText As String, sChar As String
        Dim Length As Integer, I As Integer

        strText = String.Empty
        sChar = String.Empty
        Length = Len(StrIn)

        For I = 1 To Length
            sChar = Mid(StrIn, I, 1)
            ' Reverses EncryptText: 192 to 217 become 65 to 90 (A to Z), 218 to 243 become 97 to
            ' 122 (a to z), and 244 to 253 become 48 to 57 (0 to 9). Every other character passes
            ' through unchanged.
            Select Case Asc(sChar)
                Case 192 To 217
                    sChar = Chr(Asc(sChar) - 127)
                Case 218 To 243
                    sChar = Chr(Asc(sChar) - 121)
                Case 244 To 253
                    sChar = Chr(Asc(sChar) - 196)
                Case 32
                    sChar = " "
            End Select
            strText = strText & sChar
        Next
        Decrypt = strText

    End Function

    ''' <summary>
    '''   Encode TEXT
    ''' </summary>
    ''' <param name = "StrIn"></param>
    ''' <returns>String</returns>
    Private Function EncryptText(ByVal StrIn As String) As String
        Dim strText As String, sChar As String
        Dim Length As Integer, I As Integer

        strText = String.Empty
        sChar = String.Empty
        Length = Len(StrIn)

        For I = 1 To Length
            sChar = Mid(StrIn, I, 1)
            ' Shifts letters and digits above 127, for example "A" (65) to Chr(192), "z" (122) to
            ' Chr(243) and "9" (57) to Chr(253). Chr and Asc map codes above 127 through the
            ' current ANSI code page, so encoding and decoding must run under the same code page.
            Select Case Asc(sChar)
                Case 65 To 90
                    sChar = Chr(Asc(sChar) + 127)
                Case 97 To 122
                    sChar = Chr(Asc(sChar) + 121)
                Case 48 To 57
                    sChar = Chr(Asc(sChar) + 196)
                Case 32
                    sChar = " "
            End Select
            strText = strText & sChar
        Next

        Return strText
    End Function

    ''' <summary>
    ''' Inserts a character into a string at the given distance, optionally limited by the repeat parameter!
    ''' </summary>
    ''' <param name="StrIn">Input string to process</param>
    ''' <param name="Character">Character to insert</param>
    ''' <param name="InsertPosition">Only insert the character at this distance</param>
    ''' <returns>Changed string with inserted characters!</returns>
    Public Function InsertCharIntoString(ByVal StrIn As String, Optional ByVal Character As String = " ", Optional InsertPosition As Integer = 0, Optional Repeat As Short = -1) As String
        Dim strnew As String = StrIn, iCount As Integer, iCountTimes As Integer
        Dim ix As Integer

        If String.IsNullOrEmpty(StrIn) = False Then
            strnew = String.Empty
            For ix = 1 To StrIn.Length
                iCount += 1
                strnew += Mid(StrIn, ix, 1)
                ' Character is appended after every InsertPosition characters, including after the
                ' last one. For example, ("abcdef", "-", 2) gives "ab-cd-ef-", and with Repeat 1
                ' it gives "ab-cdef". Repeat -1 means no limit, any other value of 0 or below
                ' inserts once, and an InsertPosition of 0 or less never inserts.
                If iCount = InsertPosition Then
                    iCount = 0
                    If Repeat = -1 Then
                        strnew += Character
                    ElseIf Repeat > 0 Then
                        If iCountTimes < Repeat Then
                            strnew += Character
                        End If
                    Else
                        If iCountTimes < 1 Then
                            strnew += Character
                        End If
                    End If
                    iCountTimes += 1
                End If
            Next
        End If

        Return strnew
    End Function

    ''' <summary>
    ''' Replaces the new lines, linefeeds, and creates a plain string!
    ''' </summary>
    ''' <param name="StrIn">String to process</param>
    ''' <returns>Returns a new string without any CRLF characters</returns>
    ''' <remarks>Fails silently in the event of an error preserving the original string!</remarks>
    Public Function ReplaceALLCRLFs(ByVal StrIn As String, Optional ByVal Character As String = "") As String
        ' On any error the input is returned unchanged.
        On Error GoTo ErrHeader
        Dim strnew As String = StrIn


        If String.IsNullOrEmpty(StrIn) = False Then
            ' CR and LF are replaced one at a time first, so a CRLF pair becomes two copies of
            ' Character. For example, "a" & vbCrLf & "b" with "_" gives "a__b".
            strnew = Replace(strnew, vbCr, Character, 1, , CompareMethod.Text)
            strnew = Replace(strnew, vbLf, Character, 1, , CompareMethod.Text)
            strnew = Replace(strnew, vbNewLine, Character, 1, , CompareMethod.Text)
            strnew = Replace(strnew, vbCrLf, Character, 1, , CompareMethod.Text)
            strnew = Replace(strnew, vbTab, Character, 1, , CompareMethod.Text)

        End If

        Return strnew

ErrHeader:
        Return StrIn
    End Function

    ''' <summary>
    ''' Completely strips any white spaces wiothin the string returned as an eqiovalent of it
    ''' </summary>
    ''' <param name="StrIn">The string to remove spaces from</param>
    ''' <returns>A new blanded string with all spaces removed</returns>
    ''' <remarks>Guarantees that the string is evaluated, and correctly measured for performance, as opposed to replace statements</remarks>
    Public Function RemoveAllSpaces(ByVal StrIn As String) As String
        Dim i As Integer
        Dim sRet As String = StrIn, sChar As String = String.Empty
        Dim Length As Integer, lCnt As Integer = 1
        If String.IsNullOrEmpty(StrIn) = False Then
            Length = StrIn.Length
            For i = 1 To Length
                sChar = Mid(StrIn, i, 1)
                If sChar <> " " Then
                    ' Writes each non-space character to the next free position lCnt, which never
                    ' passes i. For example, "a b  c" gives "abc", and a string made only of
                    ' spaces gives "". Only code 32 is removed; tabs stay.
                    Mid(sRet, lCnt, 1) = sChar
                    lCnt += 1
                End If
            Next
            If lCnt > 1 Then
                sRet = Left(sRet, lCnt - 1)
            Else
                sRet = String.Empty
            End If
        End If
        Return sRet
    End Function

    ''' <summary>
    ''' Gets the numbered version of what is possibly the date and time Now variable
    ''' </summary>
    ''' <param name="TheNow">The date time object to parse</param>
    ''' <returns>Returns a string of concatenated numbers of the day and time</returns>
    Public Function GetNumberedDateTime(Optional ByVal TheNow = Nothing) As String
        If IsNothing(TheNow) Then
            ' The fields are joined without zero padding. For example, 5 March 2021 09:07:03 gives
            ' "532021973".
            Return (String.Concat(DateAndTime.Day(Now), Month(Now), Year(Now), Hour(Now), Minute(Now), Second(Now)))
        Else
            ' TheNow must be convertible by CDate, or an InvalidCastException is raised.
            Return (String.Concat(DateAndTime.Day(CDate(TheNow)), Month(CDate(TheNow)), Year(CDate(TheNow)), Hour(CDate(TheNow)), Minute(CDate(TheNow)), Second(CDate(TheNow))))
        End If
    End Function

    ''' <summary>
    ''' Formats a string if it is a null string with a default text that may then be filled into an empty data cell
    ''' </summary>
    ''' <param name="InputString">String to check</param>
    ''' <param name="DefaultEmpty">Default string if null or empty the parameter may be omitted and will ne populated by default as a -</param>
    Public Function FormatNullOrEmpty(ByVal InputString As String, Optional ByVal DefaultEmpty As String = "-") As String
        If String.IsNullOrEmpty(InputString) Then
            Return DefaultEmpty
        End If
        Return InputString
    End Function

    Private ReadOnly _sharedRandom As New System.Random()

    ''' <summary>
    ''' Generates RANDOM String array of characters this is not secure for passwords!
    ''' </summary>
    ''' <param name="iLength"></param>
    Public Function GenerateRandomString(ByVal iLength As Integer) As String
        Dim _rdm As System.Random = _sharedRandom
        Dim allowableChars() As Char = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLOMNOPQRSTUVWXYZ0123456789".ToCharArray()
        Dim strRandom As String = ""

        ' An iLength of 0 or less returns "". Next excludes its upper bound, so the index is
        ' always valid.
        SyncLock _rdm
            For i As Integer = 0 To iLength - 1
                strRandom += allowableChars(_rdm.[Next](0, allowableChars.Length))
            Next
        End SyncLock

        Return strRandom
    End Function

    ''' <summary>
    ''' Parses the query string from a string at the delimiter for the desired search statement
    ''' </summary>
    ''' <param name="uri"></param>
    Public Function ParseQueryString(ByVal uri As Uri) As Collections.Specialized.NameValueCollection
        Dim qs As String = uri.Query
        Return ParseQueryString(qs)
    End Function

    ''' <summary>
    ''' Parses the query string from a string at the delimiter for the desired search statement
    ''' </summary>
    ''' <param name="query"></param>
    Public Function ParseQueryString(ByVal query As String) As Collections.Specialized.NameValueCollection

        Dim nvc As New Collections.Specialized.NameValueCollection()
        If Not String.IsNullOrEmpty(query) Then
            ' The first character is always dropped, which suits the leading "?" that Uri.Query
            ' includes. A query of just "?" adds one entry with an empty key and an empty value.
            Dim pars = query.Substring(1).Split(New Char() {"&"c})
            Dim key, value As String
            Dim parts As String()

            For Each pair As String In pars
                ' Splits at the first "=" only, so values may contain "=".
                parts = pair.Split(New Char() {"="c}, 2)
                key = Uri.UnescapeDataString(parts(0))
                If parts.Length = 1 Then
                    value = String.Empty
                Else
                    value = Uri.UnescapeDataString(parts(1))
                End If
                ' Add keeps duplicate keys, and NameValueCollection returns their values joined
                ' with commas.
                nvc.Add(key, value)
            Next
        End If

        Return nvc
    End Function

    ''' <summary>
    '''   Provides the ability to parse parameters from the browser query string for evaluation
    ''' </summary>
    ''' <param name = "Parameters">Parameters to parse</param>
    ''' <param name = "Separator">Separator to use to split the parameters by</param>
    ''' <returns>Collection of NameValue Pairs</returns>
    Public Function ParseParameters(ByVal Parameters As String, Optional Separator As String = "&") As Specialized.NameValueCollection
        Dim nvc As Specialized.NameValueCollection = New Specialized.NameValueCollection()
        Dim sep_strings, separator_array As Array
        If Not String.IsNullOrEmpty(Parameters) Then
            sep_strings = Parameters.Split(Separator)
            For Each sep_string As String In sep_strings
                ' Splits at every "=" and keeps only the first two parts, so "a=b=c" stores "b".
                ' Set lets the last duplicate key win, and nothing is unescaped.
                separator_array = sep_string.Split("=")
                nvc.Set(separator_array(0), If(separator_array.Length > 1, separator_array(1), String.Empty))
            Next
        End If
        Return nvc
    End Function

    ''' <summary>
    ''' Returns the index of the nth instance of a char/string in a string.
    ''' </summary>
    ''' <param name="str">The data to check.</param>
    ''' <param name="SubString"></param>
    ''' <param name="n">The number of the instance.</param>
    Public Function NthIndexOf(ByVal str As String, ByVal SubString As String, ByVal n As Integer) As Integer
        Dim x, i As Integer

        x = -1
        For i = 0 To n - 1
            ' Each search starts one past the previous hit, so overlapping matches count: ("aaaa",
            ' "aa", 2) gives 1. The result is zero-based, and it is -1 when there are fewer than n
            ' matches or n is 0 or less.
            x = str.IndexOf(SubString, x + 1)
            If (x = -1) Then
                Return x
            End If
        Next i
        Return x
    End Function

End Module
