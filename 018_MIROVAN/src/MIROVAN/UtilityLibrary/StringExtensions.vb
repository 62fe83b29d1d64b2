Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports Microsoft.VisualBasic

Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public NotInheritable Class StringExtensions

	''' <summary>
	''' Private constructor, so the class is only used through its shared members.
	''' </summary>
	Private Sub New()
	End Sub

#Region "Public Members"

	Public Shared Function TrimWhiteSpace(ByVal data As String) As String
		' Throws NullReferenceException when data is Nothing.
		Return data.Trim()
	End Function


	Public Shared Function RemoveWhitespaces(ByVal data As String) As String

		Dim result As New StringBuilder()

		' Copies every character except those Char.IsWhiteSpace accepts, so tabs, line breaks and
		' Unicode spaces are all removed. For example, "a b" & vbTab & "c" becomes "abc".
		For i As Integer = 0 To data.Length - 1
			Dim c As String = data(i)
			Dim c1 As Char = data(i)

			If System.Char.IsWhiteSpace(c1) = False Then
				result.Append(c)
			End If
		Next

		Return result.ToString()

	End Function

	Public Shared Function FixLineBreakForWeb(ByVal data As String) As String

		Dim d As String = data
		Dim result As String = String.Empty

		' CrLf must be replaced before the lone Cr and Lf. Otherwise a Windows line break would
		' become two "<br/>" tags instead of one.
		d = d.Replace(ControlChars.CrLf, "<br/>")
		d = d.Replace(ControlChars.Cr, "<br/>")
		d = d.Replace(ControlChars.Lf, "<br/>")
		result = d

		Return result

	End Function

	Public Shared Function FixTabsForWeb(ByVal data As String) As String
		Dim result As String = data

		' Each tab becomes exactly four non-breaking spaces.
		result = result.Replace(vbTab, "&nbsp;&nbsp;&nbsp;&nbsp;")

		Return result

	End Function

	Public Shared Function FixSpaceForWeb(ByVal data As String) As String
		Dim result As String = data

		result = result.Replace(" ", "&nbsp;")

		Return result

	End Function

	Public Shared Function Compress(ByVal data As String) As String

		Dim stream As New MemoryStream()
		Using zip As New GZipStream(stream, CompressionMode.Compress)
			' Encoding.Default depends on the machine. Decompress uses the same encoding, so text
			' is only restored correctly where both calls run with the same default.
			Dim _data As Byte() = Encoding.[Default].GetBytes(data)
			zip.Write(_data, 0, _data.Length)
		End Using
		' ToArray is read after the Using block so the GZip stream has written its final block and
		' trailer. MemoryStream.ToArray still works after the stream is closed.
		Return Convert.ToBase64String(stream.ToArray())
	End Function

	Public Shared Function Decompress(ByVal data As String) As String

		Dim _data_byte As Byte() = Convert.FromBase64String(data)
		Dim stream As New MemoryStream(_data_byte)

		Dim __result As New StringBuilder()
		Using zip As New GZipStream(stream, CompressionMode.Decompress)
			Dim _data As Byte() = New Byte(4096 - 1) {}
			Dim _decoder As Decoder = Encoding.[Default].GetDecoder()
			' The char buffer is sized to the most characters 4096 bytes can decode to, so one
			' GetChars call always fits.
			Dim _chars As Char() = New Char(Encoding.[Default].GetMaxCharCount(_data.Length) - 1) {}
			While True
				Dim read As Integer = zip.Read(_data, 0, _data.Length)
				If read > 0 Then
					' flush False lets the decoder keep a multibyte sequence that is split across
					' two reads, carrying it over to the next chunk.
					Dim count As Integer = _decoder.GetChars(_data, 0, read, _chars, 0, False)
					__result.Append(_chars, 0, count)
				Else
					' When the stream is exhausted, a final flush emits any bytes the decoder was
					' still holding.
					Dim rest As Integer = _decoder.GetChars(_data, 0, 0, _chars, 0, True)
					__result.Append(_chars, 0, rest)
					Exit While
				End If
			End While
		End Using

		Return __result.ToString()
	End Function

	Public Shared Function IsRTFText(ByVal data As String) As Boolean
		Dim result As Boolean = False

		' Only checks for the RTF header prefix. It throws when data is Nothing.
		If data.StartsWith("{\rtf1") Then
			result = True
		End If

		Return result
	End Function

	Public Shared Function GetDataFormat(data As String) As String
		Dim __result As String = String.Empty

		Return __result

	End Function

	''' <summary>
	''' True for a character that prints: not a control character; with allowWhitespace, tab, line
	''' feed and carriage return count as printable too.
	''' </summary>
	Public Shared Function IsPrintableChar(ByVal c As Char, ByVal allowWhitespace As Boolean) As Boolean
		If Not Char.IsControl(c) Then Return True
		Return allowWhitespace AndAlso (c = ControlChars.Tab OrElse c = ControlChars.Lf OrElse c = ControlChars.Cr)
	End Function

	Public Shared Function ReplaceNonPrintableCharacters(ByVal data As String, ByVal p As Char) As String

		Dim r As String = data

		If String.IsNullOrEmpty(data) = False Then
			For i As Integer = 0 To data.Length - 1
				' Always passes allowWhitespace False, so tabs and line breaks are replaced as
				' well. Replace swaps every occurrence of that character at once; a repeated
				' character just finds nothing left.
				If IsPrintableChar(data.Chars(i), False) = False Then
					r = r.Replace(data.Chars(i), p)
				End If
			Next
		End If

		Return r

	End Function

	''' <summary>
	''' Trim String to Left
	''' </summary>	
	Public Shared Function LTrim(ByVal value As String, ByVal index As Integer) As String

		Dim result As String = value

		' Keeps the first index characters; "abcdef" with 3 gives "abc". A value no longer than
		' index is returned unchanged, while a negative index makes Substring throw.
		If result.Length <= index Then Return result

		result = result.Substring(0, index)

		Return result

	End Function

	''' <summary>
	''' Pad String to the Left
	''' </summary>	
	Public Shared Function LPad(value As String, length As Integer, p As Char) As String
		Return value.PadLeft(length, p)
	End Function

	''' <summary>
	''' Pad String to the Left
	''' </summary>	
	Public Shared Function LPad(value As String, length As Integer, s As String) As String

		Dim result As String = value

		' Without this check an empty s would never lengthen result and the loop would not end.
		If String.IsNullOrEmpty(s) Then Return result

		' Prepends whole copies of s, so the result can overshoot length. For example, "7" with 4
		' and "ab" becomes "ab7", then "abab7", which is 5 characters.
		While result.Length < length
			result = s & result
		End While

		Return result

	End Function

	''' <summary>
	''' Trim String to Right
	''' </summary>	
	Public Shared Function RTrim(ByVal value As String, ByVal index As Integer) As String

		Dim result As String = value

		' Unlike LTrim, index here is the number of characters removed from the end: "abcdef" with
		' 2 gives "abcd". If index is at least the length, the value is returned unchanged rather
		' than emptied.
		If value.Length <= index Then
			Return value

		Else

			result = result.Substring(0, value.Length - index)

		End If

		Return result

	End Function

	''' <summary>
	''' Pad String to the Right
	''' </summary>	
	Public Shared Function RPad(value As String, length As Integer, p As Char) As String
		Return value.PadRight(length, p)
	End Function

	''' <summary>
	''' Pad String to the Right
	''' </summary>	
	Public Shared Function RPad(value As String, length As Integer, p As String) As String

		Dim result As String = value

		If String.IsNullOrEmpty(p) Then Return result

		' Appends whole copies of p, so like the string LPad the result can exceed length.
		While result.Length < length
			result = result & p
		End While

		Return result

	End Function

#End Region

	Shared Sub New()
		' Validates the license on first use, like StringDoc.
		System.ComponentModel.LicenseManager.Validate(GetType(StringExtensions))
	End Sub

End Class


End Namespace
