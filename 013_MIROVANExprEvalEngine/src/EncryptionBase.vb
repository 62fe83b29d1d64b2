Imports System.ComponentModel, System.ComponentModel.Design, System.Runtime.Serialization
Imports System.Xml.Serialization, System.Security.Cryptography, System.Text

''' <summary>
''' Holds a password for AES data encryption and shows it in a PropertyGrid as a masked field, a
''' viewable copy, its length and a quality score; the shared EncryptData and DecryptData methods
''' take the password as an argument and do the actual work.
''' </summary>
<Serializable>
<PasswordPropertyText(True)>
<LicenseProvider(GetType(ProtectedLicenseProvider))> _
<TypeConverter(GetType(EncryptionBasePropertiesConverter))> Public Class EncryptionBase

    ''' <summary>
    ''' LicenseManager.Validate throws a LicenseException before first use of the type when no
    ''' license is granted.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(EncryptionBase))
    End Sub

#Region " Fields "

    ''' <summary>
    ''' The ViewPassword cache; NonSerialized leaves it out of binary serialization, and it is
    ''' rebuilt when next read.
    ''' </summary>
    <NonSerialized> _
    Private ViewPass As ViewPasswordBase
    Private P As String

#End Region

#Region " Properties "

    <Category("Data Encryption")>
    <Description("The Encryption Password used for AES Key Generation.")>
    <DisplayName("Password")>
    <XmlIgnore>
    <PasswordPropertyText(True)>
    <RefreshProperties([RefreshProperties].All)>
    Public Property Password As String
        Get
            Return P
        End Get
        Set(ByVal value As String)
            P = value
            ' Clearing the cache makes the next ViewPassword read wrap the new value instead of
            ' the old one.
            ViewPass = Nothing
        End Set
    End Property

    <Category("Data Encryption")>
    <Description("View the Encryption Password used for AES Key Generation.")>
    <DisplayName("View Password")>
    <XmlIgnore> <RefreshProperties([RefreshProperties].All)>
    Public ReadOnly Property ViewPassword As ViewPasswordBase
        Get
            If ViewPass Is Nothing Then
                ' VB string equality treats Nothing as "", so an unset and an empty password both
                ' give Nothing here and the grid shows no view object.
                ViewPass = If(Password = "", Nothing, New ViewPasswordBase(Password))
            End If
            Return ViewPass
        End Get
    End Property

    ''' <summary>
    ''' The only public read-write property without XmlIgnore, so it is the value an XmlSerializer
    ''' writes while the plaintext Password is left out.
    ''' </summary>
    <Browsable(False)> Public Property EncryptedPassword As String

    <Category("Data Encryption")>
    <Description("The Length of the Data Encryption Password.")>
    <DisplayName("Length")>
    <XmlIgnore> <[ReadOnly](True)>
    Public ReadOnly Property Length As Integer
        Get
            Return If(P Is Nothing, 0, P.Length)
        End Get
    End Property

    <Category("Data Encryption")>
    <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")>
    <DisplayName("Quality")>
    <XmlIgnore> <[ReadOnly](True)>
    Public ReadOnly Property Quality As Integer
        Get
            Return GetPasswordQuality(Password)
        End Get
    End Property

#End Region

    Public Function CopyObject() As EncryptionBase
        ' The copy's ViewPassword is built on its first read, because the cached wrapper is not
        ' copied.
        Return New EncryptionBase() With {.EncryptedPassword = EncryptedPassword, .Password = Password}
    End Function

    ' =============================================================================
    ' = Returns a very rough "quality rating" representing the strength of a 
    ' = password.  The rating ranges from 0 (lowest quality) to 100 (highest
    ' = quality) on a logarithmic scale.
    ' =
    ' = The rating is calculated based on the number of possible passwords relative
    ' = to the average number of guesses expected to crack a password.  Assumes
    ' = that the average cracker will get a hit after 50% of the total number of
    ' = possible passwords have been tried.
    ' =
    ' = This implementation is optimized for readability, not performance.
    ' =============================================================================
    Public Shared Function GetPasswordQuality(ByVal Password As String) As Integer
        Const LOWER_CASE As String = "abcdefghijklmnopqrstuvwxyz"
        Const UPPER_CASE As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Const NUMBERS As String = "0123456789"
        Const SYMBOLS As String = "`~!@#$%^&*()-_=+[{]}\|;:',<.>/?" & Chr(34)
        Dim password_charset As String

        ' If(Password, "") makes a Nothing password score 0 like an empty one; lengths 1 to 5
        ' score 1 whatever characters they use.
        Select Case If(Password, "").Length
            Case 0
                Return 0
            Case Is < 6
                Return 1
            End Select

        ' The charset grows by each character class used at least once; password_charset starts as
        ' Nothing and &= treats that as empty.
        If Password.IndexOfAny(SYMBOLS.ToCharArray) >= 0 Then
            password_charset = SYMBOLS
        End If
        If Password.IndexOfAny(NUMBERS.ToCharArray) >= 0 Then
            password_charset &= NUMBERS
        End If
        If Password.IndexOfAny(UPPER_CASE.ToCharArray) >= 0 Then
            password_charset &= UPPER_CASE
        End If

        If Password.IndexOfAny(LOWER_CASE.ToCharArray) >= 0 Then
            password_charset &= LOWER_CASE
        End If

        ' Reached when no character belongs to any of the four classes, for example a password of
        ' only spaces or accented letters.
        If String.IsNullOrEmpty(password_charset) Then Return 1

        ' Math.Log(x, 2) is log base 2 and Math.Log(2, E) is ln 2 (about 0.693), so the length
        ' term cancels: "abcdef" gives a charset of 26, 50 * (6 * 4.70) / 0.693 / 6 ≈ 339, which
        ' the next line caps to 100; CType rounds to the nearest Integer.
        GetPasswordQuality = CType(50 * (Math.Log(Math.Pow(password_charset.Length(), Password.Length()), 2) / Math.Log(2, System.Math.E)) / Password.Length(), Integer)

        If GetPasswordQuality > 100 Then GetPasswordQuality = 100
    End Function

    Public Shared Function EncryptData(ByVal toEncrypt As String, Optional ByVal pass As String = "") As String
        ' UTF-8 text in, Base64 of the IV plus ciphertext out; DecryptData(String) reverses both
        ' steps and needs the same pass.
        Return Convert.ToBase64String(EncryptData(Encoding.UTF8.GetBytes(toEncrypt), pass))
    End Function

    Public Shared Function DecryptData(ByVal toDecrypt As String, Optional ByVal pass As String = "") As String
        Return Encoding.UTF8.GetString(DecryptData(Convert.FromBase64String(toDecrypt), pass))
    End Function

    Public Shared Function EncryptData(ByVal toEncrypt() As Byte, Optional ByVal pass As String = "") As Byte()
        ' AesCryptoServiceProvider defaults to CBC mode with PKCS7 padding; a fresh random IV on
        ' each call makes the same input encrypt differently each time.
        Dim aesAlg As AesCryptoServiceProvider = New AesCryptoServiceProvider, memoryStream As New IO.MemoryStream
        With aesAlg
            .GenerateIV()
            ' The key is salted with the IV, so GenerateIV must run before GetKey.
            .Key = GetKey(pass, .IV)
        End With
        ' The IV goes first, unencrypted, as a 16-byte header that DecryptData reads back.
        memoryStream.Write(aesAlg.IV, 0, aesAlg.IV.Length)
        With New CryptoStream(memoryStream, aesAlg.CreateEncryptor(), CryptoStreamMode.Write)
            .Write(toEncrypt, 0, toEncrypt.Length)
            ' Close flushes the final padded block into memoryStream; ToArray still works after
            ' the CryptoStream has closed the MemoryStream.
            .Close()
        End With
        Return memoryStream.ToArray()
    End Function

    Public Shared Function DecryptData(ByVal toDecrypt() As Byte, Optional ByVal pass As String = "") As Byte()
        Dim aesAlg As New AesCryptoServiceProvider,
            initVector(aesAlg.IV.Length - 1) As Byte, _
            memoryStream As New IO.MemoryStream(toDecrypt), decrypted As New IO.MemoryStream
        With aesAlg
            ' Takes the 16-byte header written by EncryptData as both IV and salt; input shorter
            ' than that makes BlockCopy throw an ArgumentException.
            Buffer.BlockCopy(toDecrypt, 0, initVector, 0, aesAlg.IV.Length)
            .IV = initVector
            .Key = GetKey(pass, initVector)
        End With
        With New CryptoStream(memoryStream, aesAlg.CreateDecryptor(), CryptoStreamMode.Read)
            ' The CryptoStream reads lazily, so seeking past the header here, before CopyTo, keeps
            ' the IV out of the bytes it decrypts.
            memoryStream.Seek(initVector.Length, IO.SeekOrigin.Begin)
            .CopyTo(decrypted)
        End With
        Return decrypted.ToArray()
    End Function

    ''' <summary>
    ''' The AES key for the password: its own bytes where they make a 128, 192 or 256 bit key,
    ''' else a 256 bit key derived from it, salted with the data's IV.
    ''' </summary>
    Private Shared Function GetKey(ByVal pass As String, ByVal salt() As Byte) As Byte()
        Dim key() As Byte = Encoding.UTF8.GetBytes(pass)
        ' For example, a 16-character ASCII password is used as an AES-128 key as it is and the IV
        ' plays no part in it, while an empty or 10-character password goes to derivation.
        If key.Length = 16 OrElse key.Length = 24 OrElse key.Length = 32 Then Return key
        ' PBKDF2 with 10000 iterations and the 16-byte IV as salt; Rfc2898DeriveBytes uses
        ' HMAC-SHA1 by default.
        Using derived As New Rfc2898DeriveBytes(pass, salt, 10000)
            Return derived.GetBytes(32)
        End Using
    End Function

End Class
