Imports System.Web
Imports System.Xml.Serialization
Imports System.Drawing.Color
Imports System.ComponentModel.TypeDescriptor
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography

''' <summary>
''' Holds the password only in encrypted form; each read of Password decrypts it again.
''' </summary>
<Serializable()> _
<LicenseProvider(GetType(RuntimeLicenseProvider))> _
<TypeConverter(GetType(EncryptionBasePropertiesConverter))> _
<PasswordPropertyText(True)> _
Public Class EncryptionBase

    Shared Sub New()
        LicenseManager.Validate(GetType(EncryptionBase))
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The cached view is not serialized and is rebuilt from the password on first access after
    ''' loading.
    ''' </summary>
    <NonSerialized()> _
    Private _ViewPassword As ViewPasswordBase

    <PasswordPropertyText(True)> _
    <RefreshProperties(RefreshProperties.All)> _
    <DisplayName("Password")> _
    <Category("Data Encryption")> _
    <Description("The Encryption Password used for AES Key Generation.")> _
    <XmlIgnore()> _
    Public Property Password() As String
        Get
            ' Length, Quality and ViewPassword each read this, so each decrypts again rather than
            ' using a stored plaintext.
            Return DecryptData(_EncryptedPassword)
        End Get
        Set(ByVal value As String)
            ' Clears the cached view so the next ViewPassword read reflects the new password, not
            ' the old snapshot.
            _ViewPassword = Nothing

            _EncryptedPassword = EncryptData(value)
        End Set
    End Property

    ''' <summary>
    ''' Returns an object that shows the Encryption Password.
    ''' </summary>
    <XmlIgnore()> _
    <RefreshProperties(RefreshProperties.All)> _
    <DisplayName("View Password")> _
    <Category("Data Encryption")> _
    <Description("View the Encryption Password used for AES Key Generation.")> _
    Public ReadOnly Property ViewPassword() As ViewPasswordBase
        Get
            ' The view is a snapshot made on first read; it stays until Password or
            ' EncryptedPassword is set again.
            If _ViewPassword Is Nothing Then
                _ViewPassword = New ViewPasswordBase(Password)
            End If
            Return _ViewPassword
        End Get
    End Property

    Private _EncryptedPassword As String
    ''' <summary>
    ''' Password is XmlIgnore, so this ciphertext is the only form of the password written by XML
    ''' serialization; it is hidden from the grid.
    ''' </summary>
    <Browsable(False)> _
    Public Property EncryptedPassword() As String
        Get
            Return _EncryptedPassword
        End Get
        Set(ByVal value As String)
            _EncryptedPassword = value
            ' Same reason as in the Password setter: a new ciphertext must not leave the old view
            ' cached.
            _ViewPassword = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Returns the length of the EncryptionPassword
    ''' </summary>
    <[ReadOnly](True)> _
    <Description("The Length of the Data Encryption Password.")> _
    <Category("Data Encryption")> _
    <DisplayName("Length")> _
    <XmlIgnore()> _
    Public ReadOnly Property Length() As Integer
        Get
            Return Password.Length
        End Get
    End Property


    ''' <summary>
    ''' Returns a value between 0 and 100 of how strong the password is.
    ''' </summary>
    <[ReadOnly](True)> _
    <Category("Data Encryption")> _
    <DisplayName("Quality")> _
    <XmlIgnore()> _
    <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")> _
    Public ReadOnly Property Quality() As Integer
        Get
            Return GetPasswordQuality(Password)
        End Get
    End Property

    ''' <summary>
    ''' Shallow copy: both objects share one cached view object until either one sets a password,
    ''' which replaces only its own field.
    ''' </summary>
    Public Function CopyObject() As EncryptionBase
        Return DirectCast(Me.MemberwiseClone(), EncryptionBase)
    End Function


    ''' <summary>
    ''' Returns a value between 0 and 100 of how strong the password is.
    ''' </summary>
    Public Shared Function GetPasswordQuality(ByVal Password As String) As Integer

        Return DataURIEncryption.GetPasswordQuality(Password)

    End Function


    ''' <summary>
    ''' Returns the Encrypted String data from the plain text String data.
    ''' </summary>
    Public Shared Function EncryptData(ByVal Data As String, Optional ByVal Password As String = "") As String
        Return DataURIEncryption.EncryptData(Data, Password)
    End Function


    ''' <summary>
    ''' Returns the decrypted plain text String data from the encrypted cyphertext String data.
    ''' </summary>
    Public Shared Function DecryptData(ByVal Data As String, Optional ByVal Password As String = "") As String
        Return DataURIEncryption.DecryptData(Data, Password)
    End Function


    ''' <summary>
    ''' Returns the Encrypted byte[] data from the plain text byte[] data.
    ''' </summary>
    Public Shared Function EncryptData(ByVal Data() As Byte, Optional ByVal Password As String = "") As Byte()
        Return DataURIEncryption.EncryptData(Data, Password)
    End Function


    ''' <summary>
    ''' Returns the decrypted plain text byte[] data from the encrypted cyphertext byte[] data.
    ''' </summary>
    Public Shared Function DecryptData(ByVal Data() As Byte, Optional ByVal Password As String = "") As Byte()
        Return DataURIEncryption.DecryptData(Data, Password)
    End Function

End Class


<LicenseProvider(GetType(RuntimeLicenseProvider))> _
Public Class EncryptionBasePropertiesConverter
    Inherits ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(EncryptionBasePropertiesConverter))
    End Sub

    Public Overloads Overrides Function CanConvertFrom( _
        ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        Return MyBase.CanConvertFrom(context, sourceType)

    End Function

    Public Overloads Overrides Function CanConvertTo( _
        ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

        Return True

    End Function

    Public Overloads Overrides Function ConvertTo( _
        ByVal context As ITypeDescriptorContext, _
        ByVal culture As System.Globalization.CultureInfo, _
        ByVal value As Object, _
        ByVal destinationType As Type) As Object

        Return Nothing

    End Function

End Class


''' <summary>
''' Read-only snapshot of a password for display in the grid; it does not change when the source
''' object's password changes.
''' </summary>
<LicenseProvider(GetType(RuntimeLicenseProvider))> _
<TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class ViewPasswordBase

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordBase))
    End Sub

    Sub New()
    End Sub

    ''' <summary>
    ''' Nothing passed here replaces the String.Empty default.
    ''' </summary>
    Sub New(ByVal Password As String)
        _Password = Password
    End Sub

    Private _Password As String = String.Empty
    <RefreshProperties(RefreshProperties.All)> _
    <[ReadOnly](True)> _
    <Description("View the Encryption Password used for AES Key Generation.")> _
     <DisplayName("Password")> _
    <Category("Data Encryption")> _
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows this text on the collapsed row, so the password appears there as typed.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _Password
    End Function

End Class

''' <summary>
''' Adds Length and Quality, computed from this snapshot rather than from the encryption object.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
<LicenseProvider(GetType(RuntimeLicenseProvider))> _
Public Class ViewPassword
    Inherits ViewPasswordBase

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPassword))
    End Sub

    Sub New()
        MyBase.New()
    End Sub
    Sub New(ByVal Password As String)
        MyBase.New(Password)
    End Sub


    ''' <summary>
    ''' Returns a value between 0 and 100 of how strong the password is.
    ''' </summary>
    <[ReadOnly](True)> _
    <Category("Data Encryption")> _
    <DisplayName("Quality")> _
    <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")> _
    <XmlIgnore()> _
    Public ReadOnly Property Quality() As Integer
        Get
            Return EncryptionBase.GetPasswordQuality(MyBase.Password)
        End Get
    End Property


    ''' <summary>
    ''' Returns the length of the EncryptionPassword
    ''' </summary>
    <[ReadOnly](True)> _
    <Description("The Length of the Data Encryption Password.")> _
    <Category("Data Encryption")> _
    <DisplayName("Length")> _
    <XmlIgnore()> _
    Public ReadOnly Property Length() As Integer
        Get
            ' Password must not be Nothing here, or reading Length throws.
            Return MyBase.Password.Length
        End Get
    End Property


End Class


<LicenseProvider(GetType(RuntimeLicenseProvider))> _
<TypeConverter(GetType(ViewPasswordWritePropertiesConverter))> _
Public Class ViewPasswordWrite
    Inherits ViewPassword

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWrite))
    End Sub

    Sub New()
        MyBase.New()
    End Sub
    Sub New(ByVal Password As String)
        MyBase.New(Password)
    End Sub

    Public Overrides Function ToString() As String
        If Password Is Nothing Then Return String.Empty
        Return Password.Replace("\"c, Chr(0))
    End Function

End Class

<LicenseProvider(GetType(RuntimeLicenseProvider))> _
Public Class ViewPasswordWritePropertiesConverter
    Inherits ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWritePropertiesConverter))
    End Sub

    Public Overloads Overrides Function CanConvertFrom( _
        ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        Return True

    End Function

    Public Overloads Overrides Function CanConvertTo( _
        ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

        Return True

    End Function

    Public Overloads Overrides Function ConvertFrom( _
        ByVal context As ITypeDescriptorContext, _
        ByVal culture As System.Globalization.CultureInfo, _
        ByVal value As Object) As Object

        Return Nothing

    End Function

    Public Overloads Overrides Function ConvertTo( _
        ByVal context As ITypeDescriptorContext, _
        ByVal culture As System.Globalization.CultureInfo, _
        ByVal value As Object, _
        ByVal destinationType As Type) As Object

        Return Nothing

    End Function

End Class

''' <summary>
''' Password based AES encryption for EncryptionBase and the other encryption classes. Text is
''' returned as Base64; bytes carry their random IV in front of the cipher. An empty password uses
''' the library's own pass phrase.
''' </summary>
Public NotInheritable Class DataURIEncryption

    Private Const DefaultPassword As String = "MIROVAN.DataURIHelper"
    Private Shared ReadOnly KeySalt As Byte() = System.Text.Encoding.UTF8.GetBytes("MIROVAN.DataURIEncryption")
    Private Const KeyIterations As Integer = 1000
    Private Const IVLength As Integer = 16

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns a value between 0 and 100 of how strong the password is: up to 50 for its length,
    ''' 20 each for letters with digits, upper with lower case, and symbols or punctuation.
    ''' </summary>
    Public Shared Function GetPasswordQuality(ByVal Password As String) As Integer
        If String.IsNullOrEmpty(Password) Then
            Return 0
        End If

        Dim Score As Integer
        Select Case Password.Length
            Case Is < 3
                Score = 10
            Case Is < 6
                Score = 20
            Case Is < 9
                Score = 30
            Case Is < 15
                Score = 40
            Case Else
                Score = 50
        End Select

        If Password.Any(Function(c) Char.IsDigit(c)) AndAlso Password.Any(Function(c) Char.IsLetter(c)) Then
            Score += 20
        End If
        If Password.Any(Function(c) Char.IsUpper(c)) AndAlso Password.Any(Function(c) Char.IsLower(c)) Then
            Score += 20
        End If
        If Password.Any(Function(c) Char.IsSymbol(c) OrElse Char.IsPunctuation(c)) Then
            Score += 20
        End If

        Return Math.Min(Score, 100)
    End Function

    ''' <summary>
    ''' Returns the Encrypted String data (Base64) from the plain text String data. Nothing or an
    ''' empty string gives an empty string.
    ''' </summary>
    Public Shared Function EncryptData(ByVal Data As String, Optional ByVal Password As String = "") As String
        If String.IsNullOrEmpty(Data) Then
            Return String.Empty
        End If
        Return Convert.ToBase64String(EncryptData(System.Text.Encoding.UTF8.GetBytes(Data), Password))
    End Function

    ''' <summary>
    ''' Returns the decrypted plain text String data from the encrypted (Base64) String data.
    ''' </summary>
    Public Shared Function DecryptData(ByVal Data As String, Optional ByVal Password As String = "") As String
        If String.IsNullOrEmpty(Data) Then
            Return String.Empty
        End If
        Return System.Text.Encoding.UTF8.GetString(DecryptData(Convert.FromBase64String(Data), Password))
    End Function

    ''' <summary>
    ''' Returns the Encrypted byte[] data (IV, then cipher) from the plain text byte[] data.
    ''' </summary>
    Public Shared Function EncryptData(ByVal Data() As Byte, Optional ByVal Password As String = "") As Byte()
        Using Cipher As Aes = CreateCipher(Password)
            Cipher.GenerateIV()
            Using Encryptor As ICryptoTransform = Cipher.CreateEncryptor()
                Dim Encrypted As Byte() = Encryptor.TransformFinalBlock(Data, 0, Data.Length)
                Return Cipher.IV.Concat(Encrypted).ToArray()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the decrypted plain text byte[] data from the encrypted byte[] data. A wrong
    ''' password throws a CryptographicException (or, when its padding happens to check, gives
    ''' other bytes).
    ''' </summary>
    Public Shared Function DecryptData(ByVal Data() As Byte, Optional ByVal Password As String = "") As Byte()
        Using Cipher As Aes = CreateCipher(Password)
            Cipher.IV = Data.Take(IVLength).ToArray()
            Using Decryptor As ICryptoTransform = Cipher.CreateDecryptor()
                Return Decryptor.TransformFinalBlock(Data, IVLength, Data.Length - IVLength)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' An AES cipher whose 256 bit key is derived from the password.
    ''' </summary>
    Private Shared Function CreateCipher(ByVal Password As String) As Aes
        Dim Cipher As Aes = Aes.Create()
        Using KeyBytes As New Rfc2898DeriveBytes(If(String.IsNullOrEmpty(Password), DefaultPassword, Password), KeySalt, KeyIterations)
            Cipher.Key = KeyBytes.GetBytes(32)
        End Using
        Return Cipher
    End Function

End Class
