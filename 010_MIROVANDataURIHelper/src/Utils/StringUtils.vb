' Collects string helpers in a module under the global Utils namespace. They cover truncation,
' comparison, trimming, concatenation, date formatting and turning query strings into
' NameValueCollection objects. Most parameters are typed Object, so callers can pass any value.
Imports MIROVAN.DataURIHelper
Imports System.Web
Imports System.Collections.Specialized

Namespace Global.Utils
''' <summary>
''' Module members can be called without qualification wherever Utils is imported. Left, Mid, LTrim
''' and RTrim share names with Microsoft.VisualBasic functions, so callers that import both should
''' qualify these calls.
''' </summary>
Module StringUtils
#Region "Declarations"
  ''' <summary>
  ''' A Declare statement with no charset modifier marshals the String as ANSI. lstrlenA therefore
  ''' counts bytes in the system code page, not UTF-16 characters.
  ''' </summary>
  Private Declare Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As String) As Integer
#End Region

#Region "Truncation Functions"
  Public Function Left(ByVal Expression As Object, ByVal Length As Integer) As String
  End Function
  'Left

  Public Function Mid(ByVal Expression As Object, ByVal Start As Integer, _
      Optional ByVal Fill As String = "", Optional ByVal Length As Integer = 0) As String
  End Function
  'Mid

  Public Function Rights(ByVal iRgt As Integer, ByVal Expression As Object) As String
  End Function
  'Rights
#End Region

#Region "Stringish Functions"

  ''' <summary>
  ''' The brackets let reserved words serve as function names here and on In. Callers must write
  ''' them the same way, for example StringUtils.[Is](a, b).
  ''' </summary>
  Public Function [Is](ByVal Expression As Object, ByVal ComparisonExpression As Object) As Boolean
    Return True
  End Function
  'Is
  Public Function [In](ByVal Expression As Object, ByVal ComparisonExpression As Object, _
      Optional ByVal Compare As CompareMethod = CompareMethod.Text) As Boolean
    Return True
  End Function
  'In

#End Region

#Region "ToString Functions"

  Public Function LTrim(ByVal Expression As Object) As String
  End Function

  Public Function RTrim(ByVal Expression As Object) As String
  End Function

#End Region

#Region "Concatenation Functions"
  Public Function con(ByVal Expression1 As Object, ByVal Expression2 As Object) As String
  End Function
  'con

  Public Function cat(ByVal Expression1 As Object, ByVal Expression2 As Object) As String
  End Function
  'cat

  Public Function catl(ByVal Expression1 As Object, ByVal Expression2 As Object) As String
  End Function
  'catl

  Public Function catr(ByVal Expression1 As Object, ByVal Expression2 As Object) As String
  End Function
  'catr

  Public Function add(ByVal Expression1 As Object, ByVal Expression2 As Object) As Object
  End Function
  'add
#End Region

#Region "DateToString Functions"
  ''' <summary>
  ''' Several date helpers have optional parameters, so short calls use those defaults. Padl pads
  ''' with a space, with length 0 and position -1. ToMDY uses an empty delimiter, ToTimeStamp takes
  ''' Nothing, and ToDelimitedYMD uses "-". FormatExpression is private, so only this module calls
  ''' it.
  ''' </summary>
  Public Function ToDString(ByVal Expression As Object) As String
  End Function
  'ToDString

  Public Function ToTString(ByVal Expression As Object) As String
  End Function
  'ToTString

  Public Function ToDTtring() As String
  End Function
  'ToDTtring

  Public Function ToYMDString(ByVal Expression As Object) As String
  End Function
  'ToYMDString

  Private Function FormatExpression(ByVal Expression As Object) As String
  End Function
  'FormatExpression

  Public Function Padl(ByVal Expression As Object, Optional ByVal PadChar As String = " ", _
      Optional ByVal Length As Integer = 0, Optional ByVal Position As Short = -1) As String
  End Function
  'Padl

  Public Function ToMDY(ByVal Expression As Object, _
      Optional ByVal Delimiter As String = "") As String
  End Function
  'ToMDY

  Public Function ToYMD(ByVal Expression As Object) As String
  End Function
  'ToYMD

  Public Function ToTimeStamp(Optional ByVal Expression As Object = Nothing) As String
  End Function
  'ToTimeStamp

  Public Function ToDelimitedYMD(ByVal Expression As Object, _
      Optional ByVal Delimiter As String = "-") As String
  End Function
  'ToDelimitedYMD
#End Region

#Region "QueryString Functions"
  ''' <summary>
  ''' The query-string helpers return NameValueCollection. ToDelimitedCollection defaults its
  ''' delimiter to "&amp;", the separator between pairs in a URL query string.
  ''' </summary>
  Public Function ToHotmetricValue(ByVal decimalcolors As Integer) As String
  End Function
  'ToHotmetricValue

  Public Function ToQueryCollection(ByVal querystring As Object) As NameValueCollection
  End Function
  'ToQueryCollection

  Public Function ToNameValueCollection(ByVal querystring As Object) As NameValueCollection
  End Function
  'Tranforms query string to collection

  Public Function ToDelimitedCollection(ByVal querystring As Object, _
    Optional ByVal delim As String = "&") As NameValueCollection
  End Function
  'Tranforms to querystring with parameterized delims to collection

  Public Function MinAdd(ByVal integer1 As Object, ByVal integer2 As Object, ByVal minimum As Integer) As Integer
  End Function
  'MinAdd
#End Region

End Module
End Namespace
