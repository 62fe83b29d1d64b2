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

   End Function

#Region "PadTrim"
   Public Shared Function PadTrim(ByVal e As String, ByVal p As Integer, _
                                        Optional ByVal s As String = "", _
                                        Optional ByVal x As Integer = 0) As String
   End Function

   Public Shared Function Padding(ByVal e As Integer, ByVal p As String) As String

   End Function

#Region "StrLike"
   Public Shared Function StrLike(ByVal e As String, ByVal p As String) As Boolean

   End Function


#End Region

#Region "StrEquals"
   Public Shared Function StrEquals(ByVal e As String, ByVal p As String, Optional ByVal s As CompareMethod = CompareMethod.Text) As Boolean

   End Function

#End Region

   Public Shared Function TrimNull(ByVal e As String) As String

   End Function

   Public Shared Function StripNulls(ByVal e As String) As String

   End Function

   Public Shared Function LTrimChop(ByVal e As String, ByVal p As String) As String

   End Function

   Public Shared Function RTrimChop(ByVal e As String, ByVal p As String) As String

   End Function

   Public Shared Function LTrimChar(ByVal e As String, ByVal p As String) As String

   End Function

   Public Shared Function RTrimChar(ByVal e As String, ByVal p As String) As String
   End Function

   Public Shared Function AddCollections(ByVal e As Object, ByVal p As Object) As Object
   End Function

   Public Shared Function StripNull(ByVal e As String) As String
   End Function

   Public Shared Function TrimComplete(ByVal e As String) As String
   End Function

   Public Shared Function GenerateRandomTitle() As String

   End Function

   Public Shared Function Decrypt(ByVal e As String) As String

   End Function

   Private Function DecryptBase64(ByVal e As String) As String

   End Function

#End Region

#Region "InsertCharIntoString"
   ''' <summary>
   ''' x is a Short with a default of -1, and s defaults to 0.
   ''' </summary>
   Public Shared Function InsertCharIntoString(ByVal e As String, _
               Optional ByVal p As String = " ", Optional ByVal s As Integer = 0, _
               Optional ByVal x As Short = -1) As String

   End Function

#End Region

#Region "ReplaceALLCRLFs"
   Public Shared Function ReplaceALLCRLFs(ByVal e As String, Optional ByVal p As String = "") As String

   End Function

#End Region

#Region "RemoveAllSpaces"
   Public Shared Function RemoveAllSpaces(ByVal e As String) As String

   End Function

#End Region

#Region "GetNumberedDateTime"
   Public Shared Function GetNumberedDateTime(Optional ByVal e As Object = Nothing) As String

   End Function

#End Region

#Region "FormatNullOrEmpty"
   ''' <summary>
   ''' p is the text used for null or empty input and defaults to "-".
   ''' </summary>
   Public Shared Function FormatNullOrEmpty(ByVal e As String, Optional ByVal p As String = "-") As String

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
   Public Shared Function GenerateRandomString(ByVal e As Integer) As String

   End Function

   ''' <summary>
   ''' ParseQueryString, ParseParameters and NthIndexOf are instance methods, so callers need New
   ''' StringFunctions, which also triggers the license check.
   ''' </summary>
   Public Function ParseQueryString(ByVal e As Uri) As Collections.Specialized.NameValueCollection

   End Function

   Public Function ParseQueryString(ByVal e As String) As Collections.Specialized.NameValueCollection
      '******************************************************************************
      'Routine:      ParseQueryString
      'Description:  Converts query string into a name-value collection
      'Parameters:   e - query string
      'Returns:      Collections.Specialized.NameValueCollection - function return value
      '******************************************************************************

   End Function

   ''' <summary>
   ''' p is the pair separator and defaults to "&amp;".
   ''' </summary>
   Public Function ParseParameters(ByVal e As String, Optional ByVal p As String = "&") As Collections.Specialized.NameValueCollection
      'Routine:      ParseParameters
      'Description:  Converts query string into a name-value collection
      'Parameters:   e - String to parse parameters
      'Returns:      Collections.Specialized.NameValueCollection - function return value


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

   End Function

End Class
End Namespace
