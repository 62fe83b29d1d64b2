Option Explicit On

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' The shared constructor validates this type with the provider named here, before any helper runs.
''' </summary>
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class StringFunctions

   ''' <summary>
   ''' A Declare without Unicode or Auto passes String as ANSI, which matches the lstrlenA alias.
   ''' The count is of bytes in that ANSI copy, up to the first null character, so it can differ
   ''' from Len for characters outside the code page.
   ''' </summary>
   Private Declare Function lstrlen Lib "Kernel32" Alias "lstrlenA" ( _
         ByVal p0 As String) As Integer

   ''' <summary>
   ''' Runs before the first call to any shared or instance member. A validation failure makes every
   ''' helper here unusable.
   ''' </summary>
   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(StringFunctions))
   End Sub

   Public Sub New()
   End Sub

   Public Shared Function FixLength(ByVal e As String, ByVal p As Integer) As String
      Return Left(e & Space(p), p)
   End Function

#Region "PadTrim"
   Public Shared Function PadTrim(ByVal e As String, ByVal p As Integer, _
                                        Optional ByVal s As String = "", _
                                        Optional ByVal x As Integer = 0) As String
      ' p is the length, s the pad character (a space by default), x the side: 0 pads on the right.
      Dim pad As Char = If(String.IsNullOrEmpty(s), " "c, s(0))
      If e.Length >= p Then Return e.Substring(0, p)
      Return If(x = 0, e.PadRight(p, pad), e.PadLeft(p, pad))
   End Function

   Public Shared Function Padding(ByVal e As Integer, ByVal p As String) As String
      ' p repeated e times.
      Return String.Concat(Enumerable.Repeat(p, Math.Max(0, e)))
   End Function

#Region "StrLike"
   Public Shared Function StrLike(ByVal e As String, ByVal p As String) As Boolean
      Return e Like p
   End Function


#End Region

#Region "StrEquals"
   Public Shared Function StrEquals(ByVal e As String, ByVal p As String, Optional ByVal s As CompareMethod = CompareMethod.Text) As Boolean
      Return String.Compare(e, p, s = CompareMethod.Text) = 0
   End Function

#End Region

   Public Shared Function TrimNull(ByVal e As String) As String
      Return StripNulls(e).Trim()
   End Function

   Public Shared Function StripNulls(ByVal e As String) As String
      ' The text before the first null character.
      Dim i As Integer = e.IndexOf(ControlChars.NullChar)
      Return If(i < 0, e, e.Substring(0, i))
   End Function

   Public Shared Function LTrimChop(ByVal e As String, ByVal p As String) As String
      ' Takes p off the start of e as often as e starts with it.
      If String.IsNullOrEmpty(p) Then Return e
      Do While e.StartsWith(p)
         e = e.Substring(p.Length)
      Loop
      Return e
   End Function

   Public Shared Function RTrimChop(ByVal e As String, ByVal p As String) As String
      ' Takes p off the end of e as often as e ends with it.
      If String.IsNullOrEmpty(p) Then Return e
      Do While e.EndsWith(p)
         e = e.Substring(0, e.Length - p.Length)
      Loop
      Return e
   End Function

   Public Shared Function LTrimChar(ByVal e As String, ByVal p As String) As String
      ' Takes every character found in p off the start of e.
      Return e.TrimStart(p.ToCharArray())
   End Function

   Public Shared Function RTrimChar(ByVal e As String, ByVal p As String) As String
      Return e.TrimEnd(p.ToCharArray())
   End Function

   Public Shared Function AddCollections(ByVal e As Object, ByVal p As Object) As Object
      ' The items of both collections, in order, in one list.
      Dim result As New ArrayList()
      For Each item As Object In DirectCast(e, IEnumerable)
         result.Add(item)
      Next
      For Each item As Object In DirectCast(p, IEnumerable)
         result.Add(item)
      Next
      Return result
   End Function

   Public Shared Function StripNull(ByVal e As String) As String
      Return e.Replace(ControlChars.NullChar, "")
   End Function

   Public Shared Function TrimComplete(ByVal e As String) As String
      ' Trimmed at both ends, each run of white space inside made one space.
      Return Text.RegularExpressions.Regex.Replace(e.Trim(), "\s+", " ")
   End Function

   Public Shared Function GenerateRandomTitle() As String
      Return "Untitled " & GenerateRandomString(6)
   End Function

   Public Shared Function Decrypt(ByVal e As String) As String
      Return New StringFunctions().DecryptBase64(e)
   End Function

   Private Function DecryptBase64(ByVal e As String) As String
      Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(e))
   End Function

#End Region

#Region "InsertCharIntoString"
   ''' <summary>
   ''' x is a Short with a default of -1, and s defaults to 0.
   ''' </summary>
   Public Shared Function InsertCharIntoString(ByVal e As String, _
               Optional ByVal p As String = " ", Optional ByVal s As Integer = 0, _
               Optional ByVal x As Short = -1) As String
      ' Puts p after every s characters of e (after each character where s is 0), at most x times
      ' (x = -1: no limit), never at the end.
      Dim stepSize As Integer = If(s <= 0, 1, s)
      Dim result As New Text.StringBuilder()
      Dim count As Integer = 0
      For i As Integer = 0 To e.Length - 1
         result.Append(e(i))
         If (i + 1) Mod stepSize = 0 AndAlso i < e.Length - 1 AndAlso (x < 0 OrElse count < x) Then
            result.Append(p)
            count += 1
         End If
      Next
      Return result.ToString()
   End Function

#End Region

#Region "ReplaceALLCRLFs"
   Public Shared Function ReplaceALLCRLFs(ByVal e As String, Optional ByVal p As String = "") As String
      Return e.Replace(vbCrLf, p).Replace(vbCr, p).Replace(vbLf, p)
   End Function

#End Region

#Region "RemoveAllSpaces"
   Public Shared Function RemoveAllSpaces(ByVal e As String) As String
      Return Text.RegularExpressions.Regex.Replace(e, "\s", "")
   End Function

#End Region

#Region "GetNumberedDateTime"
   Public Shared Function GetNumberedDateTime(Optional ByVal e As Object = Nothing) As String
      ' The date and time (now where e is left out) as digits: yyyyMMddHHmmss.
      Return If(e Is Nothing, Date.Now, CDate(e)).ToString("yyyyMMddHHmmss")
   End Function

#End Region

#Region "FormatNullOrEmpty"
   ''' <summary>
   ''' p is the text used for null or empty input and defaults to "-".
   ''' </summary>
   Public Shared Function FormatNullOrEmpty(ByVal e As String, Optional ByVal p As String = "-") As String
      Return If(String.IsNullOrEmpty(e), p, e)
   End Function

#End Region

#Region "GenerateRandomString"
   '******************************************************************************
   'Routine:      GenerateRandomString
   'Description:  Generates unique ID's only valid when M.O.D is a prime number,
   '              max limit is RANDOM_NUMBER_MODULUS * RANDOM_NUMBER_RETURNS
   'Parameters:   Number of Characters
   '              Generates Random Number
   '******************************************************************************
   Private Shared ReadOnly SharedRandom As New Random()
   Public Shared Function GenerateRandomString(ByVal e As Integer) As String
      Const chars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
      SyncLock SharedRandom
         Return New String(Enumerable.Range(0, e).Select(Function(i) chars(SharedRandom.Next(chars.Length))).ToArray())
      End SyncLock
   End Function

   ''' <summary>
   ''' ParseQueryString, ParseParameters and NthIndexOf are instance methods, so callers need New
   ''' StringFunctions, which also triggers the license check.
   ''' </summary>
   Public Function ParseQueryString(ByVal e As Uri) As Collections.Specialized.NameValueCollection
      Return ParseQueryString(e.Query)
   End Function

   Public Function ParseQueryString(ByVal e As String) As Collections.Specialized.NameValueCollection
      '******************************************************************************
      'Routine:      ParseQueryString
      'Description:  Converts query string into a name-value collection
      'Parameters:   e - query string
      'Returns:      Collections.Specialized.NameValueCollection - function return value
      '******************************************************************************
      Return System.Web.HttpUtility.ParseQueryString(e.TrimStart("?"c))
   End Function

   ''' <summary>
   ''' p is the pair separator and defaults to "&amp;".
   ''' </summary>
   Public Function ParseParameters(ByVal e As String, Optional ByVal p As String = "&") As Collections.Specialized.NameValueCollection
      'Routine:      ParseParameters
      'Description:  Converts query string into a name-value collection
      'Parameters:   e - String to parse parameters
      'Returns:      Collections.Specialized.NameValueCollection - function return value
      Dim result As New Collections.Specialized.NameValueCollection()
      For Each pair As String In e.Split(New String() {p}, StringSplitOptions.RemoveEmptyEntries)
         Dim i As Integer = pair.IndexOf("="c)
         If i < 0 Then result.Add(pair.Trim(), "") Else result.Add(pair.Substring(0, i).Trim(), pair.Substring(i + 1).Trim())
      Next
      Return result
   End Function

#End Region

   '******************************************************************************
   'Routine:      NthIndexOf
   'Description:  Returns the position of the nth string based on count
   'Parameters:   e - Description: e is the main string you are searching
   '              p - Description: p is the string to be searched for
   '              s - Description: s specifies which index of the p value
   'Returns:      0 or the nth p value
   Public Function NthIndexOf(ByVal e As String, ByVal p As String, ByVal s As Integer) As Integer
      ' The 1-based position of the s-th p in e, 0 where there are fewer.
      Dim position As Integer = -1
      For n As Integer = 1 To s
         position = e.IndexOf(p, position + 1)
         If position < 0 Then Return 0
      Next
      Return position + 1
   End Function

End Class
End Namespace
