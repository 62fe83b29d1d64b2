' Wraps web transfers (downloads, uploads, XML loads and URL checks) behind one engine object
' derived from EngineClassBase. Construction is the only path that computes anything. New joins
' the long time string, the computer name and the current millisecond. The nested TokenEncoder
' then hashes that text with HMAC-SHA256, keyed by this class's full type name, and the base64
' result is kept in RandomText. The other members return fixed answers: getters give 0, Nothing or
' True, setters discard their value, download and load functions give Nothing, and check and
' upload functions give True.
Option Compare Text

Imports System
Imports System.Net
Imports System.Net.IPAddress
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.IO
Imports System.Text
Imports System.ComponentModel

Imports System.Runtime.InteropServices
Imports System.Threading
Imports MIROVAN.DataEngine.Core

Namespace DataEngine.Core
Public Class InetTransfer
  Inherits EngineClassBase

  ''' <summary>
  ''' The transfer's token, made when the transfer is created from the time, the machine and the
  ''' millisecond.
  ''' </summary>
  Private RandomText As String

  ''' <summary>
  ''' Encodes the transfer's token.
  ''' </summary>
  Private Shared ReadOnly sysENG As New TokenEncoder()

  ''' <summary>
  ''' Encode keeps no state between calls, so the single shared sysENG instance serves every
  ''' transfer.
  ''' </summary>
  Private NotInheritable Class TokenEncoder

    ''' <summary>
    ''' The key the tokens are encoded with.
    ''' </summary>
    Public ReadOnly Property KeyPhrase As String
      Get
        ' Because the key is the full type name, every token shares one key and depends only on
        ' the text it is given.
        Return GetType(InetTransfer).FullName
      End Get
    End Property

    ''' <summary>
    ''' The text's keyed hash (HMAC-SHA256 with the key) in base64.
    ''' </summary>
    Public Function Encode(ByVal text As String, ByVal key As String) As String
      ' The key string's UTF-8 bytes form the HMAC key, and Using disposes the hasher once the
      ' hash is returned.
      Using hmac As New System.Security.Cryptography.HMACSHA256(System.Text.Encoding.UTF8.GetBytes(key))
        ' The hash is 32 bytes, so the base64 text is always 44 characters and ends in a single
        ' '=' pad.
        Return Convert.ToBase64String(hmac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text)))
      End Using
    End Function

  End Class

  Private ResetEvent As ManualResetEvent ' Declares a ManualReset Event object.
  Private m_Progress As Integer


  ' INetTransfer Interface Properties:

#Region "Properties::Protected & Public"

  Private _asyncTimeOut As Integer
  Private _cancelled As Boolean = False
  Private _completed As Boolean = False
  Private _busy As Boolean = False
  Private _request As WebRequest = Nothing
  Private _response As WebResponse = Nothing
  Private _disposed As Boolean = False

  ''' <summary>
  ''' Browsable(False) keeps this out of a designer's property grid; reads give 0 whatever was
  ''' assigned.
  ''' </summary>
  <Browsable(False)> _
  Public Property Progress As Integer
    Get
      Return 0
    End Get
    Set(ByVal value As Integer)
    End Set
  End Property

  ''' <summary>
  ''' Reads give Nothing, so a caller never gets back the request it set.
  ''' </summary>
  <Browsable(False)> _
  Public Property Request() As System.Net.WebRequest
    Get
      Return Nothing
    End Get
    Set(ByVal value As System.Net.WebRequest)
    End Set
  End Property

  ''' <summary>
  ''' Reads give Nothing whatever response was assigned.
  ''' </summary>
  <Browsable(False)> _
  Public Property Response() As System.Net.WebResponse
    Get
      Return Nothing
    End Get
    Set(ByVal value As System.Net.WebResponse)
    End Set
  End Property

  ''' <summary>
  ''' Typed as Boolean rather than a duration; reads always give True.
  ''' </summary>
  <Browsable(False)> _
  Public Property TimeOut() As [Boolean]
    Get
      Return True
    End Get
    Set(ByVal value As [Boolean])
    End Set
  End Property

  ''' <summary>
  ''' The ReadOnly, Description, DisplayName and Category attributes shape how a property grid shows
  ''' this; the getter gives True in every state.
  ''' </summary>
  <[ReadOnly](True), Description("True if the Transfer has completed."), DisplayName("Is Completed"), Category("Inet Transfer")> _
  Public ReadOnly Property IsCompleted() As Boolean
    Get
      Return True
    End Get
  End Property

  ''' <summary>
  ''' Also reads True in every state, at the same time as IsCompleted.
  ''' </summary>
  <[ReadOnly](True), Description("True if the Transfer Is Busy."), DisplayName("Is Busy"), Category("Inet Transfer")> _
  Public ReadOnly Property IsBusy() As Boolean
    Get
      Return True
    End Get
  End Property

  ''' <summary>
  ''' Reads True even before Cancel is ever called.
  ''' </summary>
  <[ReadOnly](True), Description("True if the Transfer was Cancelled."), DisplayName("Cancelled"), Category("Inet Transfer")> _
  Public ReadOnly Property Cancelled() As Boolean
    Get
      Return True
    End Get
  End Property

#End Region

  ''' <summary>
  ''' Takes no action, and Cancelled reads True before and after the call.
  ''' </summary>
  Public Sub Cancel()

  End Sub

#Region "Protected & Public Methods"

  Public Sub New()
    MyBase.New()

    ' Example: a time string such as 14:05:09, the computer name and a millisecond of 37 are
    ' joined by &, which turns the integer into its decimal text. That string is then hashed. Two
    ' transfers made on one machine in the same second and millisecond get the same token.
    RandomText = sysENG.Encode(Now.ToLongTimeString & My.Computer.Name & Now.Millisecond, sysENG.KeyPhrase)

  End Sub

#Region "INet Transfer Interface Methods:"

  ''' <summary>
  ''' Takes no action for either value of disposing, and _disposed stays False.
  ''' </summary>
  Protected Overrides Sub Dispose(ByVal disposing As [Boolean])

  End Sub

  Public Sub Close()

  End Sub

#End Region

#End Region

#Region "Protected & Public Properties"

  ''' <summary>
  ''' Shared by all instances; reads give Nothing and an assigned proxy is not stored.
  ''' </summary>
  Public Shared Property DefaultWebProxy() As System.Net.IWebProxy
    Get
      Return Nothing
    End Get
    Set(ByVal value As System.Net.IWebProxy)
    End Set
  End Property

#End Region



  ' Inet Transfer Class Specific Properties & Methods:



  ' Inet Transfer Class Specific Properties:

#Region "Properties::Public Only"


  ''' <summary>
  ''' Described as seconds, but reads give 0 whatever is assigned, and _asyncTimeOut is not touched.
  ''' </summary>
  <Description("The Asynchronous Timeout in Seconds of Web Requests for Content."), Category("Inet Transfer"), DisplayName("Async Time Out")> _
  Public Property AsyncTimeOut() As Integer
    Get
      Return 0
    End Get
    Set(ByVal value As Integer)
    End Set
  End Property

#End Region

  ' Inet Transfer Class Specific Methods:


#Region "Public Methods ... "

  Public Function GetString(ByVal Address As Uri) As String

    ' Gives Nothing for any address.
    Return Nothing

  End Function


  ''' <summary>
  ''' Returns a String, not a Task, so the call completes before returning; the result is Nothing.
  ''' </summary>
  Public Function GetStringAsync(ByVal Address As Uri) As String

    Return Nothing

  End Function

  ' Download String
  Public Function DownloadString(ByVal Address As String, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    ' Every DownloadString overload, whether given a string or a Uri and with or without a temp
    ' file path, gives Nothing, and ClearInternetCacheFiles has no effect.
    Return Nothing

  End Function

  Public Function DownloadString(ByVal Address As Uri, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    Return Nothing

  End Function

  ' Download File Methods:
  Public Function DownloadString(ByVal Address As String, ByVal TempFilePath As String, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    Return Nothing

  End Function

  ''' <summary>
  ''' Writes nothing to TempFilePath, for either address form.
  ''' </summary>
  Public Sub DownloadFile(ByVal Address As String, ByVal TempFilePath As String)

  End Sub

  Public Sub DownloadFile(ByVal Address As Uri, ByVal TempFilePath As String)

  End Sub

  Public Function DownloadString(ByVal Address As Uri, ByVal TempFilePath As String, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    Return Nothing

  End Function

  ' Get XML Methods:
  Public Function GetXML(ByVal Address As Uri, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    ' Gives Nothing for any address and cache flag.
    Return Nothing

  End Function

  ''' <summary>
  ''' Gives True for any address and cache flag.
  ''' </summary>
  Private Function _GetXML(ByVal Address As Uri, Optional ByVal ClearInternetCacheFiles As Boolean = True) As Boolean

    Return True

  End Function

  ' CheckURL Exists:
  Public Function CheckURL(ByVal URLString As String) As Boolean

    ' Reports True for any string, including an empty or malformed one, without contacting the
    ' address.
    Return True

  End Function

  Public Function CheckURL(ByVal URLUri As Uri) As Boolean

    ' The Uri overload behaves the same way, giving True for any Uri.
    Return True

  End Function

  Private Sub ClearInternetCacheItems()

  End Sub

  ''' <summary>
  ''' Gives Nothing rather than a length for any response.
  ''' </summary>
  Private Function GetContentTextLenth(ByVal Response As WebResponse) As String

    Return Nothing

  End Function

  Private Sub GetContentTreadMode(ByVal Response As WebResponse, ByVal TempFilePath As String)

  End Sub

  Public Function LoadXML(ByVal XMLFilePath As String) As String

    ' Both LoadXML overloads give Nothing, whether handed a local path or an address with a temp
    ' file.
    Return Nothing

  End Function

  Public Function LoadXML(ByVal Address As Uri, ByVal TempFilePath As String, Optional ByVal ClearInternetCacheFiles As Boolean = True) As String

    Return Nothing

  End Function


#End Region


#Region "Upload Methods:"


  Public Function UploadFile(ByVal Address As String, ByVal FilePath As String, Optional ByVal Credentials As NetworkCredential = Nothing) As Boolean

    ' Gives True for any address, file path and credentials, even when the file does not exist.
    Return True

  End Function

  Public Function UploadFile(ByVal Address As Uri, ByVal FilePath As String, Optional ByVal Credentials As NetworkCredential = Nothing) As Boolean

    Return True

  End Function

  Public Function UploadString(ByVal Address As String, ByVal Data As String, Optional ByVal Encoding As Encoding = Nothing, Optional ByVal Credentials As NetworkCredential = Nothing) As Boolean

    ' Encoding and Credentials default to Nothing, and the result is True regardless of them.
    Return True

  End Function

  Public Function UploadString(ByVal Address As Uri, ByVal Data As String, Optional ByVal Encoding As Encoding = Nothing, Optional ByVal Credentials As NetworkCredential = Nothing) As Boolean

    Return True

  End Function

  Private Function GetHTTPSafeDataFromByteArray(ByVal Data As Char(), Optional ByVal Encoding As Encoding = Nothing) As Byte()

    ' Takes a Char array, not bytes, and gives Nothing for any input and encoding.
    Return Nothing

  End Function

#End Region

  ''' <summary>
  ''' Returns at once for any Interval, including zero or a negative value.
  ''' </summary>
  Public Shared Sub Wait(ByVal Interval As Single)

  End Sub
End Class
End Namespace
