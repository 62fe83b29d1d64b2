' Character-level string transforms: digit rotation, hex dumps of character codes, and hash and
' encoding wrappers that chain helpers from Libs, Madd and this module. HashBufferMd5 runs
' toDigit, StringToChar, BitRate and CircularValue in sequence.
Imports MIROVAN
Imports System
Imports System.Reflection
Imports System.Text
Imports System.Web
Imports System.Linq.Enumerable

Namespace Global.StringUtilities

  Module StringTools

#Region " Verificadores de Cadenas "

    Private Declare Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByRef lpString As String) As Integer

    ''' <summary>
    ''' Adds Length to each character that isNumericType accepts, wrapping past 9 with Mod 10; other
    ''' characters pass through unchanged. For example, "38" with Length 7 gives 3+7=10→0 and
    ''' 8+7=15→5, so "05".
    ''' </summary>
    Public Function CircularValue(ByVal Value As Object, ByVal Length As Integer) As String
      Dim intValue As Integer = 0
      Dim Letter As String = ""
      Dim Result As String = ""

      For i As Integer = 0 To CStr(Value).ToCharArray.Length - 1 Step 1
        Letter = CStr(CStr(Value).ToCharArray.GetValue(i))
        If isNumericType(Letter) Then
          intValue = CInt(Letter)
          If (intValue + Length) <= 9 Then
            Letter = CStr(intValue + Length)
          Else
            Dim r As Integer = (intValue + Length) Mod 10
            Letter = CStr(IIf(r > 9, r - 9, r))
          End If
        End If
        Result += Letter
      Next

      Return Result
    End Function

    ''' <summary>
    ''' Works like CircularValue, but wraps with Mod (10+alter) and appends Delimiter after every
    ''' character, the last one included. For example, "9" with Length 3 gives 12 Mod 10=2 when
    ''' alter is 0, but 12 Mod 15=12 when alter is 5; that is above 9, so 12-9 gives 3.
    ''' </summary>
    Public Function CircularValueDelimited(ByVal Value As Object, ByVal Length As Integer, Optional ByVal Delimiter As String = "", Optional ByVal alter As Integer = 0) As String
      Dim intValue As Integer = 0
      Dim Letter As String = ""
      Dim Result As String = ""

      For i As Integer = 0 To CStr(Value).ToCharArray.Length - 1 Step 1
        Letter = CStr(CStr(Value).ToCharArray.GetValue(i))
        If isNumericType(Letter) Then
          intValue = CInt(Letter)

          If (intValue + Length) <= 9 Then
            Letter = CStr(intValue + Length)
          Else
            Dim r As Integer = (intValue + Length) Mod (10 + alter)
            Letter = CStr(IIf(r > 9, r - 9, r))

          End If
        End If
        Result += Letter + Delimiter
      Next

      Return Result
    End Function

    Public Function ComparePlainStringToMd5Value(ByVal str As Object, ByVal md5str As Object) As Boolean
      Dim Hash As String = CalculateMD5Hash(str)
      Return (Hash = CStr(md5str))
    End Function

    Public Function BitRate(ByVal number As Object) As String
      Return NumberText(Libs.FN_Val(number))
    End Function

    ''' <summary>
    ''' The loop runs from 0 To c inclusive, so it returns c+1 spaces: c=3 gives four, and any
    ''' negative c gives an empty string.
    ''' </summary>
    Public Function GetSpaceToString(ByVal c As Integer) As String
      Dim temp As String = ""
      For i = 0 To c
        temp += " "
      Next
      Return temp
    End Function

    ''' <summary>
    ''' Writes each character's Asc code as hex, padded to two digits and preceded by a space. For
    ''' example, "A" followed by a line feed gives " 41 0A".
    ''' </summary>
    Public Function StringToChar(ByVal value As Object) As String
      Dim strChar As String = ""
      Dim charValue As String = ""
      Dim temp As String = ""
      For i As Integer = 0 To CStr(value).ToCharArray.Length - 1 Step 1
        charValue = CStr(Asc(CStr(CStr(value).ToCharArray.GetValue(i))))
        temp = Hex(CType(charValue, Integer))
        If temp.Length = 1 Then
          temp = " 0" + temp
        Else
          temp = " " + temp
        End If
        strChar += temp
      Next

      Return strChar
    End Function

    Public Function HashBufferMd5(ByVal str As Object) As String
      Dim tovalue As String = Libs.StringToChar(Libs.toDigit(str))
      ' Removes the separating spaces so that BitRate receives one unbroken run of hex digits.
      Dim cad As String = tovalue.Replace(" ", "")
      Return Libs.CircularValue(Libs.BitRate(cad), 7)
    End Function


    'ARCHIVOS XML
    Public Function ConvertToISO(ByVal str As Object) As String
      Return encondeToHTML(CStr(str))
    End Function

    Public Function decodeHTMLtoUnicode64(ByVal str As Object, ByVal ISO_UNICODE64_ As Object) As Object
      Dim value As String = ""
      Dim value2 As Object
      value2 = Madd.GetString(Madd.GetBytes(str))
      If ISO_UNICODE64_ = ISO Then
        value = convertToIso(value2)
      Else
        value = convertToUnicode(value2)
        ' In this branch the result is the converted text followed by the Base64 of its UTF-8
        ' bytes.
        value += Convert.ToBase64String(Encoding.UTF8.GetBytes(CStr(value)))
      End If

      Return value
    End Function

    ''' <summary>
    ''' Writes the hex code of each UTF-16 unit followed by a space. Three-digit codes get a NUL
    ''' appended, two-digit codes get two NULs prepended, and one- and four-digit codes stay as they
    ''' are; for example, "A" gives NUL NUL "41 ".
    ''' </summary>
    Public Function getCharToUnicodeHtml(ByVal value As Object) As String
      Dim strChar As String = ""
      Dim charValue As String = ""
      Dim temp As String = ""
      For i As Integer = 0 To CStr(value).ToCharArray.Length - 1 Step 1
        charValue = CStr(CStr(value).ToCharArray.GetValue(i))
        temp = Hex(AscW(charValue))
        If temp.Length = 3 Then
          temp += vbNullChar
        End If
        If temp.Length = 2 Then
          temp = vbNullChar + vbNullChar + temp
        End If
        strChar += temp + " "
      Next

      Return strChar

    End Function

#End Region

  End Module
End Namespace
