' Declares a serializable, designer-visible holder of cryptographic settings (a key, a password, a
' salt, an Algorithm choice and an EncodingType) plus a CryptographicException, with an API over
' them for bytes, strings and files. Public entry points take raw byte arrays, strings or file
' paths. The private overloads take a System.Security.Cryptography SymmetricAlgorithm or
' HashAlgorithm instance alongside the content. Private Encode and Decode convert between byte
' arrays and strings, and three nested enums list the algorithms, key sizes and text formats.
#Region "Imports"
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
#End Region

Namespace ExprEvalEngine
    ''' <summary>
    ''' Because the class is marked Serializable and no field carries NonSerialized, every instance
    ''' field below, including the key, password and salt, is part of its serialized form.
    ''' </summary>
    <Serializable()>
    Public Class Cryptography

#Region "Fields"

        Private _buffer() As Byte

        ''' <summary>
        ''' These are bare file names with no directory, so if they are opened as paths they resolve
        ''' against the process's current working directory, not the application folder.
        ''' </summary>
        Private Const PUBLIC_KEY_FILE As String = "public.key"
        Private Const PRIVATE_KEY_FILE As String = "private.key"
        Private Const SALT_LENGTH As Integer = 58
        Private Const BUFFER_SIZE As Integer = 128

        ''' <summary>
        ''' Each failure message is a constant, so its wording lives in one place.
        ''' </summary>
        Private Const ERR_NO_KEY As String = "No encryption key was provided"
        Private Const ERR_NO_ALGORITHM As String = "No algorithm was specified"
        Private Const ERR_NO_CONTENT As String = "No content was provided"
        Private Const ERR_INVALID_PROVIDER As String = "An invalid cryptographic provider was specified for this method"
        Private Const ERR_FILE_NOT_EXIST As String = "The specified file does not exist"
        Private Const ERR_INVALID_FILENAME As String = "The specified filename is invalid"
        Private Const ERR_FILE_WRITE As String = "Could not create file"
        Private Const ERR_FILE_READ As String = "Could not read file"

        Private _key() As Byte
        Private _password As String
        Private _salt() As Byte
        ''' <summary>
        ''' Algorithm members have no explicit values, so this field holds 0, which is SHA1, until
        ''' it is assigned.
        ''' </summary>
        Private _algorithm As Algorithm
        Private _exception As CryptographicException
        ''' <summary>
        ''' Likewise an unassigned EncodingType holds 0, which is HEX.
        ''' </summary>
        Private _encodingType As EncodingType

#End Region

#Region "Constructors"

        Public Sub New()

        End Sub

        Public Sub New(ByVal cryptoAlgorithm As Algorithm)

        End Sub

        Public Sub New(ByVal cryptoAlgorithm As Algorithm, ByVal encodingFormat As EncodingType)

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Category, Description and DisplayName are read by a property browser such as the
        ''' WinForms PropertyGrid to group, label and explain each property.
        ''' </summary>
        <Category("Cryptography"),
      Description("The Key that is used to encrypt and decrypt data."),
      DisplayName("Key")>
        Public Property Key() As Byte()
            Get

            End Get
            Set(ByVal value As Byte())

            End Set
        End Property

        <Category("Cryptography"),
      Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data."),
      DisplayName("Password")>
        Public Property Password() As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Cryptography"),
          Description("The Salt that is used to Hash the Encryption Password."),
          DisplayName("Salt")>
        Public Property Salt() As Byte()
            Get

            End Get
            Set(ByVal value As Byte())

            End Set
        End Property

        <Category("Cryptography"),
      DisplayName("Algorithm"),
      Description("The algorithm that will be used for encryption and decryption.")>
        Public Property EncryptionAlgorithm() As Algorithm
            Get

            End Get
            Set(ByVal value As Algorithm)

            End Set
        End Property

        <Category("Cryptography"),
      DisplayName("Encoding"),
      Description("The format in which content is returned after encryption, or provided for decryption.")>
        Public Property Encoding() As EncodingType
            Get

            End Get
            Set(ByVal value As EncodingType)

            End Set
        End Property

        <Category("Cryptography"),
      DisplayName("Exception"),
      Description("If an encryption or decryption call returns false, then this will contain the exception.")>
        Public ReadOnly Property CryptoException() As CryptographicException
            Get

            End Get
        End Property

        <Category("Cryptography"),
          DisplayName("Hash Algorithm"),
          Description("Determines whether the currently specified algorithm is a hash.")>
        Public ReadOnly Property IsHashAlgorithm() As Boolean
            Get

            End Get
        End Property

#End Region

#Region "Methods"

        Public Function Encrypt(ByVal data() As Byte) As Byte()

        End Function

        Public Function Decrypt(ByVal data() As Byte) As Byte()

        End Function

        Public Function EncryptString(ByVal data As String) As String

        End Function

        Public Function DecryptString(ByVal data As String) As String

        End Function

        Public Function EncryptFile(ByVal dataFile As String, ByVal encryptedFile As String) As Boolean

        End Function

        Public Function EncryptStringToFile(ByVal data As String, ByVal encryptedFile As String) As Boolean

        End Function

        Public Function DecryptFile(ByVal encryptedFile As String, ByVal dataFile As String) As Boolean

        End Function

        Public Function GenerateHash(ByVal data As String) As String

        End Function

        Public Sub Clear()

        End Sub

        Private Function EncryptAES(ByVal data() As Byte) As Byte()

        End Function

        Private Function EncryptAES(ByVal data As String) As Byte()

        End Function

        Private Function DecryptAES(ByVal data() As Byte) As Byte()

        End Function

        Private Function DecryptAES(ByVal data As String) As Byte()

        End Function

        ''' <summary>
        ''' This shares its name with the public GenerateHash, but it takes a HashAlgorithm first
        ''' and returns raw bytes where the public one returns a String, so calls are told apart by
        ''' argument count.
        ''' </summary>
        Private Function GenerateHash(ByVal hash As HashAlgorithm, ByVal content As String) As Byte()

        End Function

        ''' <summary>
        ''' This is distinguished from the public Encrypt(Byte()) by its leading SymmetricAlgorithm
        ''' parameter. Overload resolution picks it only when an algorithm instance is passed.
        ''' </summary>
        Private Function Encrypt(ByVal crypto As SymmetricAlgorithm, ByVal data() As Byte) As Byte()

        End Function

        Private Function Encrypt(ByVal crypto As SymmetricAlgorithm, ByVal data As String) As Byte()

        End Function

        Private Function DecryptSymmetric(ByVal data() As Byte) As Byte()

        End Function

        Private Function DecryptSymmetric(ByVal data As String) As Byte()

        End Function

        Private Function Encode(ByVal data() As Byte) As String

        End Function

        Private Function Decode(ByVal data As String) As Byte()

        End Function

        Private Sub ValidateKey(ByVal key() As Byte)

        End Sub

        Public Function GenerateSalt(ByVal saltSize As Integer) As Byte()

        End Function

        Public Function GetKey() As Byte()

        End Function

        Public Function DeriveKey(ByVal password As String, ByVal saltSize As Integer) As Byte()

        End Function

        Public Function GetSalt() As Byte()

        End Function

        Public Function GetKeySize() As Integer

        End Function

        Public Sub ValidateRSAKeys()

        End Sub

        Private Function CleanKey(ByVal key As String) As String

        End Function


#End Region

#Region "Structures"

        ''' <summary>
        ''' Members take implicit values in declaration order, SHA1 = 0 through SHA512 = 11 (MD5 is
        ''' 9). A binary-serialized Algorithm is stored as that Integer, so inserting a member
        ''' anywhere but the end renumbers every later member and changes what stored values mean.
        ''' </summary>
        Public Enum Algorithm As Integer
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
        ''' RC2 and DES share the value 64, so KeySize.RC2 = KeySize.DES is True and turning 64 back
        ''' into a name (ToString, Enum.GetName) cannot tell them apart. The 256-bit member is
        ''' spelled AES_256 here but AES256 in Algorithm.
        ''' </summary>
        Public Enum KeySize As Integer
            RC2 = 64
            DES = 64
            TripleDES = 192
            AES = 128
            AES_256 = 256
            RSA = 2048
        End Enum

        ''' <summary>
        ''' Both values are explicit, so reordering these members does not change the numbers
        ''' already stored.
        ''' </summary>
        Public Enum EncodingType As Integer
            HEX = 0
            BASE_64 = 1
        End Enum

#End Region


    End Class

End Namespace
