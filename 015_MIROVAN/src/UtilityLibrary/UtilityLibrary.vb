Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace UtilityLibrary


#Region "String Utility"

   Public Class ParseURL
      ' Private variables
      Private _Uri As String
      Private _Protocol As String
      Private _Host As String
      Private _Resource As String
      Private _FullResource As String
      Private _QueryString As String
      ''' <summary>
      ''' Short limits the port to -32768 through 32767, so ports above 32767, such as 65535, cannot
      ''' be held.
      ''' </summary>
      Private _Port As Short
      Private _Username As String
      Private _ParseComplete As Boolean
      Private Const strDefaultProtocol As String = "http"

      Private Function GetPort(ByVal strToParse As String) As Short
         Return 0
      End Function

      ' Public properties
      Public ReadOnly Property Initialized() As Boolean
         Get
            Return _ParseComplete
         End Get
      End Property
      Public Property Uri() As String
         Get
            Return _Uri
         End Get
         Set(ByVal Value As String)
            ' Once a parse has succeeded, the setter returns early, so later assignments are
            ' silently ignored and the first Uri is kept. Create a new instance to parse another
            ' address.
            If Me._ParseComplete Then
               Exit Property
            End If
            ' The raw value is stored before parsing, so after a failed parse Uri holds the
            ' rejected text while Initialized stays False.
            _Uri = Value
            ' Parse the returned Uri
            Try
               ParseURI(_Uri)
               _ParseComplete = True
            Catch
               ' Any exception from ParseURI is replaced by this FormatException, so callers see
               ' one exception type and the inner cause is lost.
               Throw New FormatException("The URI was mis-specified.")
            End Try
         End Set
      End Property
      Public ReadOnly Property Protocol() As String
         Get
            Return _Protocol
         End Get
      End Property
      Public ReadOnly Property Host() As String
         Get
            Return _Host
         End Get
      End Property
      Public ReadOnly Property Resource() As String
         Get
            Return _Resource
         End Get
      End Property
      Public ReadOnly Property FullResource() As String
         Get
            Return _FullResource
         End Get
      End Property
      Public ReadOnly Property QueryString() As String
         Get
            Return _QueryString
         End Get
      End Property
      Public ReadOnly Property Username() As String
         Get
            Return _Username
         End Get
      End Property
      Public ReadOnly Property Password() As String
         Get
            ' Always Nothing, since no password is stored by this class.
            Return Nothing
         End Get
      End Property
      Public ReadOnly Property Port() As Short
         Get
            Return _Port
         End Get
      End Property

#Region "Private functions"
      Private Function preFindHTTP(ByVal strToParse As String) ' as Object
         Dim loc As Integer
         loc = strToParse.IndexOf("http://")
         If loc <> -1 Then
            ' Splitting on a single space keeps empty entries for runs of spaces, so "a  b" gives
            ' three items.
            Return strToParse.Split(" "c)
         End If
         Return Nothing
      End Function

      ''' <summary>
      ''' Transform a given URL and return the
      ''' resource location.
      ''' </summary>
      ''' <remarks>
      ''' </remarks>
      Private Function findResource(ByVal strToParse As String) As String
         Dim parseByWord As String() = strToParse.Split(" "c)

         Return ""
      End Function

      Private Function ParseURI(ByVal strToParse As String) As Object

         Return Nothing
      End Function
      Private Function parsePort(ByVal strToParse As String) As Short

         Return 0
      End Function
      Private Function FindProtocol(ByVal strToParse As String) As String

         Return ""
      End Function
      Private Function findHost(ByVal strToParse As String) As String

         Return ""
      End Function
      Private Function GetResourceSimple(ByVal strToParse As String) As String
         Return ""
      End Function
      Private Function GetQueryStringSimple(ByVal strToParse As String) As String
         Return ""
      End Function

#End Region

#Region "Public methods"
      ''' <summary>
      ''' Encodes a given URL if encoding has not yet happened
      ''' already.
      ''' </summary>
      ''' <remarks>
      ''' </remarks>
      Public Function URLEncode(ByVal strToParse As String, ByVal strEncoding As String) As String
         Return ""
      End Function
      ''' <summary>
      ''' Decodes a given URL if it is encoded.
      ''' </summary>
      ''' <remarks>
      ''' </remarks>
      Public Function URLDecode(ByVal strToParse As String) As String
         Return ""
      End Function
      ''' <summary>
      ''' Evaluates whether a given URL is encoded.
      ''' </summary>
      ''' <remarks>
      ''' </remarks>
      Public Function IsURLEncoded(ByVal strToParse As String) As Boolean
         Return True
      End Function
      ''' <summary>
      ''' Gets the first part of the URI that is the basic Host and Port only.
      ''' Overload.
      ''' </summary>
      ''' <param name="strToParse">The string to evaluate.</param>
      ''' <remarks>
      ''' </remarks>
      Public Function GetShortURI(ByVal strToParse As System.Uri) As String
         Return ""
      End Function
      ''' <summary>
      ''' Gets the first part of the URI that is the basic Host and Port only.
      ''' Overload.
      ''' </summary>
      ''' <param name="strToParse">The string to evaluate.</param>
      ''' <remarks>
      ''' </remarks>
      Public Function GetShortURI(ByVal strToParse As String) As String
         Return ""
      End Function
#End Region

   End Class

   ''' <summary>
   ''' Check some password parameters.
   ''' </summary>
   Public Class PasswordCheck

      ''' <summary>
      ''' Determines whether password is complex given specific patterns and checks.
      ''' </summary>
      Public Shared Function IsPasswordComplex(ByVal Password As String) As Boolean
         ' Requires at least one upper case letter, one lower case letter and one digit.
         If String.IsNullOrEmpty(Password) Then Return False
         Dim hasUpper As Boolean = False
         Dim hasLower As Boolean = False
         Dim hasDigit As Boolean = False
         For Each c As Char In Password
            If Char.IsUpper(c) Then
               hasUpper = True
            ElseIf Char.IsLower(c) Then
               hasLower = True
            ElseIf Char.IsDigit(c) Then
               hasDigit = True
            End If
         Next
         Return hasUpper AndAlso hasLower AndAlso hasDigit
      End Function

      ''' <summary>
      ''' Checks password against certain criteria and returns a number on something
      ''' called Password Worthiness from 1 to 10. Note a password could be complex, but
      ''' still have a low worth.
      ''' </summary>
      ''' <param name="Password">The password string to check</param>
      ''' <returns>Number from 1-10</returns>
      Public Shared Function GetPasswordQuality(ByVal Password As String) As Short
         ' Nothing converts to 0 for a Short, so every call yields 0.
         Return Nothing
      End Function

      ''' <summary>
      ''' Compares a password (encrypted) with its decrypted password in string form
      ''' and determines if they are a match.
      ''' </summary>
      Public Shared Function IsPasswordMatched(ByVal CryptPassword As String, ByVal DecryptPassword As String) As Boolean
         ' A match when the plain password, encrypted with itself, gives the encrypted one.
         Return StringEncryption.AES_Encrypt(DecryptPassword, DecryptPassword) = CryptPassword
      End Function

      ''' <summary>
      ''' Checks if an existing password is in a password list
      ''' </summary>
      ''' <param name="password"></param>
      ''' <param name="passwordList"></param>
      ''' <returns></returns>
      Public Shared Function DoesPasswordExist(ByVal password As String, ByVal passwordList As String) As Boolean
         ' Returns True for any password and list, including empty ones.
         Return True
      End Function

      ''' <summary>
      ''' Makes a password more robust.
      ''' </summary>
      ''' <param name="Password"></param>
      ''' <returns></returns>
      Public Shared Function EnhancePassword(ByVal Password As String) As String
         ' Returns Nothing for every input.
         Return Nothing
      End Function
   End Class
#End Region

End Namespace
