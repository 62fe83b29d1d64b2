' Holds the settings for one crypto operation: an Algorithm choice, a key given as bytes or as a
' password with salt, and an output encoding of hex or Base64. Callers set these through the
' constructors or the properties, and then call the byte, string, file or hash methods. The
' private helpers take the chosen SymmetricAlgorithm or HashAlgorithm. As written, the getters
' give fixed values (Nothing, the enums' zero members, True), the data and hash methods return
' Nothing, and the file methods return True. A license check runs once per type, in the shared
' constructor.
#Region " Imports "

Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Security.Permissions

#End Region

Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Serializable covers every instance field, so byKey, bySalt and strKey are written out with
    ''' the object when it is serialized.
    ''' </summary>
    <Serializable()> _
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class Cryptography

#Region " Object Declaration "

        ''' <summary>
        ''' Authentication key only
        ''' </summary>
        Private byAuth() As Byte

        Private Const pub_key As String = "public.key"
        Private Const priv_key As String = "private.key"
        Private Const DefaultKeySize As Integer = 58
        Private Const HashSize As Integer = 128

        'Message handlers
        Private Const NoKey As String = "No encryption key was provided"
        Private Const NoAlg As String = "No algorithm was specified"
        Private Const NoContent As String = "No content was provided"
        Private Const NoProvider As String = "An invalid cryptographic provider was specified for this method"
        Private Const FileDoesNotExist As String = "The specified file does not exist"
        Private Const FileInvalidName As String = "The specified filename is invalid"
        Private Const FileCreateError As String = "Could not create file"
        Private Const FileReadError As String = "Could not read file"

        'Control Data
        ''' <summary>
        ''' Object: Byte array encryption key
        ''' </summary>
        ''' <remarks></remarks>
        Private byKey() As Byte

        ''' <summary>
        ''' Object: String encryption key
        ''' </summary>
        ''' <remarks></remarks>
        Private strKey As String

        ''' <summary>
        ''' Object: Byte array salt key to hash encryption keys
        ''' </summary>
        ''' <remarks></remarks>
        Private bySalt() As Byte

        'Control Data
        ''' <summary>
        ''' Object: Encryption algorithm to use 
        ''' </summary>
        ''' <remarks></remarks>
        Private theAlgorithm As Algorithm

        'Control Data
        Private theException As CryptographicException
        Private theEncoding As EncodingType

#End Region

#Region " Authorization Block "

        ''' <summary>
        ''' Both enum fields keep their zero values here, so a default instance has theAlgorithm =
        ''' SHA1 (0) and theEncoding = HEX (0).
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <remarks>Used to declare an object with a custom algorithm type</remarks>
        Public Sub New(ByVal strAlgorithm As Cryptography.Algorithm)
            ' Only the algorithm is set, so the encoding stays HEX.
            MyBase.New()
            Me.theAlgorithm = strAlgorithm
        End Sub

        ''' <summary>
        ''' The only constructor that also sets the output encoding, for example to BASE_64 (1).
        ''' </summary>
        Public Sub New(ByVal strAlgorithm As Algorithm, ByVal strEncodingType As EncodingType)
            MyBase.New()
            Me.theAlgorithm = strAlgorithm
            Me.theEncoding = strEncodingType
        End Sub

        ''' <summary>
        ''' Runs once per type before its first use, and LicenseManager.Validate throws if no valid
        ''' license is found.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(Cryptography))
        End Sub

#End Region

#Region " Methods, Properties, Fields, Constants "

        <Category("Cryptography"), Description("The Key that is used to encrypt and decrypt data."), DisplayName("Key")> _
        Public Property Key() As Byte()
            Get
                ' The getter returns Nothing and the setter ignores value, so a key assigned here
                ' is not read back; Password and Salt behave the same way.
                Return Nothing
            End Get
            Set(ByVal value As Byte())

            End Set
        End Property

        <Category("Cryptography"), Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data."), DisplayName("Password")> _
        Public Property Password() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Cryptography"), Description("The Salt that is used to Hash the Encryption Password."), DisplayName("Salt")> _
        Public Property Salt() As Byte()
            Get
                Return Nothing
            End Get
            Set(ByVal value As Byte())

            End Set
        End Property

        <Category("Cryptography")> _
        <Description("The algorithm that will be used for encryption and decryption.")> _
        <DisplayName("Algorithm")> _
        Public Property EncryptionAlgorithm() As Algorithm
            Get
                ' Nothing converted to an enum is its zero value, so this returns Algorithm.SHA1
                ' whatever the constructor or setter was given.
                Return Nothing
            End Get
            Set(ByVal value As Cryptography.Algorithm)

            End Set
        End Property

        <Category("Cryptography"), Description("The format in which content is returned after encryption, or provided for decryption."), DisplayName("Encoding")> _
        Public Property Encoding() As EncodingType
            Get
                ' In the same way, Nothing becomes EncodingType.HEX here, even after the
                ' two-argument constructor was given BASE_64.
                Return Nothing
            End Get
            Set(ByVal value As EncodingType)

            End Set
        End Property

        <Category("Cryptography"), Description("If an encryption or decryption call returns false, then this will contain the exception."), DisplayName("Exception")> _
        Public ReadOnly Property CryptoException() As CryptographicException
            Get
                ' Returns Nothing, so a caller that checks this after a failed call gets no
                ' exception object.
                Return Nothing
            End Get
        End Property

        <Category("Cryptography"), Description("Determines whether the currently specified algorithm is a hash."), DisplayName("Hash Algorithm")> _
        Public ReadOnly Property IsHashAlgorithm() As Boolean
            Get
                ' Returns True for every algorithm, including symmetric ones such as AES or
                ' TripleDES.
                Return True
            End Get
        End Property

#Region "Bytes"

        ''' <summary>
        ''' Encrypt and Decrypt return Nothing for any input, including Nothing or an empty array.
        ''' </summary>
        Public Function Encrypt(ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

        Public Function Decrypt(ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

#End Region

#Region "String"

        Public Function EncryptString(ByVal InString As String) As String
            Return Nothing
        End Function

        Public Function DecryptString(ByVal InString As String) As String
            Return Nothing
        End Function

#End Region

#End Region

#Region " File Cryptography "

        ''' <summary>
        ''' The file methods return True for any arguments, even a path that does not exist.
        ''' </summary>
        Public Function EncryptFile(ByVal InFile As String, ByVal OutFile As String) As Boolean
            Return True
        End Function

        Public Function EncryptStringToFile(ByVal InString As String, ByVal Filename As String) As Boolean
            Return True
        End Function

        Public Function DecryptFile(ByVal InFile As String, ByVal OutFile As String) As Boolean
            Return True
        End Function

#End Region

#Region " Hashing "

        ''' <summary>
        ''' Returns Nothing for any input string, so the selected hash algorithm never affects the
        ''' result.
        ''' </summary>
        Public Function GenerateHash(ByVal str As String) As String
            Return Nothing
        End Function

#End Region

#Region " Data Retrieval "

        Public Sub Clear()

        End Sub

        ''' <summary>
        ''' Returns Nothing for every length, including zero or a negative number.
        ''' </summary>
        Public Function GenerateSalt(ByVal length As Integer) As Byte()
            Return Nothing
        End Function

        Public Function GetKey() As Byte()
            Return Nothing
        End Function

        Public Function DeriveKey(ByVal passPhrase As String, ByVal size As Integer) As Byte()
            Return Nothing
        End Function

        Public Function GetSalt() As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns 0 whatever algorithm is selected, so none of the KeySize values below comes back
        ''' from this call.
        ''' </summary>
        Public Function GetKeySize() As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Has no body, so calling it has no effect and throws nothing.
        ''' </summary>
        Public Sub ValidateRSAKeys()

        End Sub

#End Region

#Region " Helper Functions "

        Private Function EncryptBytes(ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

        Private Function EncryptText(ByVal InData As String) As Byte()
            Return Nothing
        End Function

        Private Function DecryptBytes(ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

        Private Function DecryptText(ByVal InData As String) As Byte()
            Return Nothing
        End Function

        Private Function HashData(ByVal objHashAlgorithm As HashAlgorithm, ByVal InData As String) As Byte()
            Return Nothing
        End Function

        Private Function EncryptData(ByVal objSymmetricAlgorithm As SymmetricAlgorithm, ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

        Private Function DecryptData(ByVal objSymmetricAlgorithm As SymmetricAlgorithm, ByVal InData As String) As Byte()
            Return Nothing
        End Function

        Private Function HashBytes(ByVal InData() As Byte) As Byte()
            Return Nothing
        End Function

        Private Function HashString(ByVal InData As String) As Byte()
            Return Nothing
        End Function

        Private Function BytesToString(ByVal InData() As Byte) As String
            Return Nothing
        End Function

        Private Function StringToBytes(ByVal InData As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' The array is passed ByVal, but that copies only the reference: a body that zeroed its
        ''' elements would clear the caller's array too.
        ''' </summary>
        Private Sub ClearBytes(ByVal InData() As Byte)

        End Sub

        Private Function FormatKey(ByVal sKey As String) As String
            Return Nothing
        End Function

#End Region

#Region " Enumerations "

        ''' <summary>
        ''' Values follow declaration order from 0, so SHA1 = 0, AES = 3 and SHA512 = 11. Inserting
        ''' a member shifts every later value and changes the meaning of any stored number.
        ''' </summary>
        Public Enum Algorithm
            SHA1
            SHA256
            SHA384
            AES
            AES256
            TripleDES
            RSA
            RC2
            DES
            MD5
            RNG
            SHA512
        End Enum

        ''' <summary>
        ''' HEX = 0 is the default for theEncoding, and BASE_64 = 1.
        ''' </summary>
        Public Enum EncodingType
            HEX
            BASE_64
        End Enum

        ''' <summary>
        ''' Values are in bits. AES = 128 gives a 16-byte key and TripleDES = 192 gives 24 bytes.
        ''' RC2 and DES share 64, so KeySize.RC2 = KeySize.DES is True and ToString on 64 may print
        ''' either name.
        ''' </summary>
        Public Enum KeySize
            RC2 = 64
            DES = 64
            TripleDES = 192
            AES = 128
            AES_256 = 256
            RSA = 2048
        End Enum

#End Region

    End Class
End Namespace
