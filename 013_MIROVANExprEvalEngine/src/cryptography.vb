' Declares a serializable cryptography helper. Enums pick the algorithm, the text encoding of
' results and the key sizes in bits. Properties carry the key, password, salt, algorithm and
' encoding settings, each tagged with Category, Description and DisplayName attributes so a
' PropertyGrid lists it under Cryptography with a readable name. Public methods on bytes, strings
' and files sit over private helpers that take a SymmetricAlgorithm or HashAlgorithm provider as a
' parameter, and RSA key handling has its own region.
Imports System.ComponentModel
Imports System.Security.Cryptography

<Serializable()> _
Public Class Cryptography


#Region "Enums"
    ''' <summary>
    ''' HEX is 0, so it is the value of any EncodingType field left unset.
    ''' </summary>
    Public Enum EncodingType
        HEX
        BASE_64
    End Enum

    ''' <summary>
    ''' Members mix hash algorithms (SHA1, SHA256, SHA384, SHA512, MD5), symmetric ciphers (AES,
    ''' AES256, TripleDES, RC2, DES), the asymmetric RSA and the RNG random generator; SHA1 is 0 and
    ''' so is the default value.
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
    ''' Sizes are in bits, so divide by 8 for bytes: TripleDES 192 is 24 bytes and AES 128 is 16.
    ''' RC2 and DES share the value 64, so converting 64 back to a name cannot tell them apart.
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


#Region "Variables"
    Private binaryData As Byte() ' binary data in memory
    Private Const PublicKeyFileName As String = "public.key" ' RSA public key file name
    Private Const PrivateKeyFileName As String = "private.key" ' RSA private key file name

    Private Const MaxRsaEncodingSize As Integer = 58 ' max size of an RSA encoding
    ''' <summary>
    ''' 128 bits, the same value as KeySize.AES, which is 16 bytes.
    ''' </summary>
    Private Const DefaultKeySize As Integer = 128 ' key size we are using for this class

    ' Internal Error Messages
    Private Const NoKeyError As String = "No encryption key was provided"
    Private Const NoAlgorithmError As String = "No algorithm was specified"
    Private Const NoContentError As String = "No content was provided"
    Private Const InvalidProviderError As String = "An invalid cryptographic provider was specified for this method"
    Private Const FileNotExistError As String = "The specified file does not exist" ' File Related Errors
    Private Const InvalidFileNameError As String = "The specified filename is invalid"
    Private Const CreateFileError As String = "Could not create file"
    Private Const ReadFileError As String = "Could not read file"
#End Region


#Region "Constructors"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The overloads take the starting algorithm and, in the second one, also the output encoding.
    ''' </summary>
    Public Sub New(ByVal selectedAlgorithm As Algorithm)
    End Sub

    Public Sub New(ByVal selectedAlgorithm As Algorithm, ByVal selectedEncoding As EncodingType)
    End Sub

#End Region


#Region "Properties"

    ''' <summary>
    ''' The Key that is used to encrypt and decrypt data.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("The Key that is used to encrypt and decrypt data."), _
    DisplayNameAttribute("Key")> _
    Public Property Key() As Byte()
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Byte())
        End Set
    End Property
    ''' <summary>
    ''' Backing store for Key; while unassigned it is Nothing.
    ''' </summary>
    Private keyValue As Byte()


    ''' <summary>
    ''' The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data."), _
    DisplayNameAttribute("Password")> _
    Public Property Password() As String
        Get
            Return Nothing
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    Private passwordValue As String


    ''' <summary>
    ''' The Salt that is used to Hash the Encryption Password.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("The Salt that is used to Hash the Encryption Password."), _
    DisplayNameAttribute("Salt")> _
    Public Property Salt() As Byte()
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Byte())
        End Set
    End Property
    Private saltValue As Byte()


    ''' <summary>
    ''' The algorithm that will be used for encryption and decryption.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("The algorithm that will be used for encryption and decryption."), _
    DisplayNameAttribute("Algorithm")> _
    Public Property EncryptionAlgorithm() As Algorithm
        Get
            ' Nothing converted to the Algorithm enum is 0, which is SHA1.
            Return Nothing
        End Get
        Set(ByVal Value As Algorithm)
        End Set
    End Property
    ''' <summary>
    ''' While unassigned this field is 0, that is Algorithm.SHA1.
    ''' </summary>
    Private algorithmValue As Algorithm


    ''' <summary>
    ''' The format in which content is returned after encryption, or provided for decryption.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("The format in which content is returned after encryption, or provided for decryption."), _
    DisplayNameAttribute("Encoding")> _
    Public Property Encoding() As EncodingType
        Get
            ' Nothing converted to EncodingType is 0, which is HEX.
            Return Nothing
        End Get
        Set(ByVal Value As EncodingType)
        End Set
    End Property
    ''' <summary>
    ''' While unassigned this field is 0, that is EncodingType.HEX.
    ''' </summary>
    Private encodingValue As EncodingType


    ''' <summary>
    ''' If an encryption or decryption call returns false, then this will contain the exception.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("If an encryption or decryption call returns false, then this will contain the exception."), _
    DisplayNameAttribute("Exception")> _
    Public ReadOnly Property CryptoException() As CryptographicException
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Backing store for CryptoException; the property has no setter, so only code inside the class
    ''' can assign it.
    ''' </summary>
    Private cryptoExceptionValue As CryptographicException


    ''' <summary>
    ''' Determines whether the currently specified algorithm is a hash.
    ''' </summary>
    <CategoryAttribute("Cryptography"), _
    DescriptionAttribute("Determines whether the currently specified algorithm is a hash."), _
    DisplayNameAttribute("Hash Algorithm")> _
    Public ReadOnly Property IsHashAlgorithm() As Boolean
        Get
            Return True
        End Get
    End Property


#End Region


#Region "Encryption Methods"

    ''' <summary>
    ''' Encrypt and Decrypt work on raw bytes, while EncryptString and DecryptString take and return
    ''' text whose form the Encoding property describes.
    ''' </summary>
    Public Function Encrypt(ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Public Function Decrypt(ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Public Function EncryptString(ByVal Data As String) As String
        Return Nothing
    End Function

    Public Function DecryptString(ByVal Data As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The file methods report their outcome as a Boolean instead of returning data, so a caller
    ''' checks the result before using the new file.
    ''' </summary>
    Public Function EncryptFile(ByVal filePath As String, ByVal newFilePath As String) As Boolean
        Return True
    End Function

    Public Function EncryptStringToFile(ByVal filePath As String, ByVal data As String) As Boolean
        Return True
    End Function

    Public Function DecryptFile(ByVal filePath As String, ByVal newFilePath As String) As Boolean
        Return True
    End Function

    Public Function GenerateHash(ByVal data As String) As String
        Return Nothing
    End Function

    Public Sub Clear()
    End Sub

#End Region


#Region "Private Helpers"

    Private Function EncryptBytes(ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Private Function EncryptText(ByVal data As String) As Byte()
        Return Nothing
    End Function

    Private Function DecryptBytes(ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Private Function DecryptText(ByVal data As String) As Byte()
        Return Nothing
    End Function

    ''' <summary>
    ''' Taking the provider as a parameter lets the same helper run with SHA1, SHA256 or MD5 alike;
    ''' TransformBytes and TransformText do the same for symmetric providers.
    ''' </summary>
    Private Function ComputeHash(ByVal hasher As HashAlgorithm, ByVal data As String) As Byte()
        Return Nothing
    End Function

    Private Function TransformBytes(ByVal provider As SymmetricAlgorithm, ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Private Function TransformText(ByVal provider As SymmetricAlgorithm, ByVal data As String) As Byte()
        Return Nothing
    End Function

    Private Function EncodeBytes(ByVal data As Byte()) As Byte()
        Return Nothing
    End Function

    Private Function DecodeText(ByVal data As String) As Byte()
        Return Nothing
    End Function

    Private Function BytesToString(ByVal data As Byte()) As String
        Return Nothing
    End Function

    Private Function StringToBytes(ByVal data As String) As Byte()
        Return Nothing
    End Function

    Private Sub PersistKey(ByVal data As Byte())
    End Sub

#End Region


#Region "Key and Salt Methods"

    ''' <summary>
    ''' sizeInBytes counts bytes, not bits, unlike the KeySize values.
    ''' </summary>
    Public Function GenerateSalt(ByVal sizeInBytes As Integer) As Byte()
        Return Nothing
    End Function

    Public Function GetKey() As Byte()
        Return Nothing
    End Function

    Public Function DeriveKey(ByVal rgbPassword As String, ByVal cbDerivedKey As Integer) As Byte()
        Return Nothing
    End Function

    Public Function GetSalt() As Byte()
        Return Nothing
    End Function

    Public Function GetKeySize() As Integer
        Return 0
    End Function

#End Region


#Region "Asymmetric Algorithm Methods"

    Public Sub ValidateRSAKeys()
    End Sub

    Private Function ExtractKeyParameters(ByVal publicKeyXml As String) As String
        Return Nothing
    End Function

#End Region


End Class
