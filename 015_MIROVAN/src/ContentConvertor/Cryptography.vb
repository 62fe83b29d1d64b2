Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.ComponentModel
Namespace ContentConvertor
''' <summary>
''' The Category, Description and DisplayName attributes on the properties control how they appear
''' in a PropertyGrid.
''' </summary>
<Serializable()> Public Class Cryptography

    Private InitVector As Byte()
    Private Const PublicKeyFile As String = "public.key"
    Private Const PrivateKeyFile As String = "private.key"
    Private Const DefaultSaltSize As Integer = 58
    ''' <summary>
    ''' In bits, the same as KeySize.AES.
    ''' </summary>
    Private Const DefaultKeySize As Integer = 128
    ''' <summary>
    ''' These messages are shared by the operations below and describe failures of missing key,
    ''' algorithm, content or file access.
    ''' </summary>
    Private Const NoKeyMessage As String = "No encryption key was provided"
    Private Const NoAlgorithmMessage As String = "No algorithm was specified"
    Private Const NoContentMessage As String = "No content was provided"
    Private Const InvalidProviderMessage As String = "An invalid cryptographic provider was specified for this method"
    Private Const FileNotFoundMessage As String = "The specified file does not exist"
    Private Const InvalidFileNameMessage As String = "The specified filename is invalid"
    Private Const FileCreateMessage As String = "Could not create file"
    Private Const FileReadMessage As String = "Could not read file"

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Constructor using the algorithm argument
    ''' </summary>
    Public Sub New(ByVal Algorithm As Algorithm)


    End Sub
    ''' <summary>
    ''' Constructor using algorithm and the encoding
    ''' </summary>
    Public Sub New(ByVal Algorithm As Algorithm, ByVal Encoding As EncodingType)

    End Sub
    ''' <summary>
    ''' Key used for encryption / decryption
    ''' </summary>
    <Description("The Key that is used to encrypt and decrypt data.")> <DisplayName("Key")> <Category("Cryptography")> Public Property Key As Byte()

    ''' <summary>
    ''' The Salt that is used to salt the Password
    ''' </summary>
    <Category("Cryptography")> <Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.")> <DisplayName("Password")> Public Property Password As String

    ''' <summary>
    ''' The Salt that is used to salt the Password before creating the hash
    ''' </summary>
    <Category("Cryptography")> <Description("The Salt that is used to Hash the Encryption Password.")> <DisplayName("Salt")> Public Property Salt As Byte()

    ''' <summary>
    ''' Type of algorithm to be used when encrypting / decrypting
    ''' </summary>
    <Category("Cryptography")> <DisplayName("Algorithm")> <Description("The algorithm that will be used for encryption and decryption.")> Public Property EncryptionAlgorithm As Algorithm

    ''' <summary>
    ''' Type of encoding (HEX or BASE_64)
    ''' </summary>
    <Description("The format in which content is returned after encryption, or provided for decryption.")> <Category("Cryptography")> <DisplayName("Encoding")> Public Property Encoding As EncodingType

    ''' <summary>
    ''' Exception returned on failure
    ''' </summary>
    <DisplayName("Exception")> <Description("If an encryption or decryption call returns false, then this will contain the exception.")> <Category("Cryptography")> Public ReadOnly Property CryptoException As System.Security.Cryptography.CryptographicException

    ''' <summary>
    ''' Determines whether the algorithm is a hashing algorithm
    ''' </summary>
    <DisplayName("Hash Algorithm")> <Category("Cryptography")> <Description("Determines whether the currently specified algorithm is a hash.")> Public ReadOnly Property IsHashAlgorithm As Boolean
        Get
            Select Case EncryptionAlgorithm
                Case Algorithm.SHA1, Algorithm.SHA256, Algorithm.SHA384, Algorithm.SHA512, Algorithm.MD5
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Method for encrypting content. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function Encrypt(ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Method for decrypting content. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function Decrypt(ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Takes a string, converts it to bytes using UTF8 encoding, encrypts the content and returns it as a string. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function EncryptString(ByVal Content As String) As String

    End Function

    ''' <summary>
    ''' Takes a string containing encrpted data, converts it to bytes, decrypts it, and returns it as a string. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function DecryptString(ByVal Content As String) As String

    End Function

    ''' <summary>
    ''' Method for encrypting a file and saving the encrypted content at the specified target location. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function EncryptFile(ByVal SourceFile As String, ByVal TargetFile As String) As Boolean

    End Function

    ''' <summary>
    ''' Method for encrypting a string and saving the encrypted content at the specified target location. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function EncryptStringToFile(ByVal SourceString As String, ByVal TargetFile As String) As Boolean

    End Function

    ''' <summary>
    ''' Method for decrypting a file and saving the decrypted content at the specified target location. Maintains the Symmetric Key and Init Vector.
    ''' </summary>
    Public Function DecryptFile(ByVal SourceFile As String, ByVal TargetFile As String) As Boolean

    End Function

    ''' <summary>
    ''' Returns a hash of the provided content.
    ''' </summary>
    Public Function GenerateHash(ByVal Content As String) As String

    End Function

    ''' <summary>
    '''   Clears all the properties, futher encryption or decryption operations will now fail
    ''' </summary>
    Public Sub Clear()

    End Sub
    ''' <summary>
    ''' Values are in bits. RC2 and DES share 64, so ToString on 64 may return either name. The DES
    ''' value includes 8 parity bits, leaving 56 effective.
    ''' </summary>
    Public Enum KeySize As Integer
        ''' <summary>
        ''' Key size for 56 bit encryption algorithms
        ''' </summary>
        RC2 = 64

        ''' <summary>
        ''' Key size for 56 bit encryption algorithms
        ''' </summary>
        DES = 64

        ''' <summary>
        ''' Key size for 192 bit encryption algorithms
        ''' </summary>
        TripleDES = 192

        ''' <summary>
        ''' Key size for 128 bit encryption algorithms
        ''' </summary>
        AES = 128

        ''' <summary>
        ''' Key size for 256 bit encryption algorithms
        ''' </summary>
        AES_256 = 256

        ''' <summary>
        ''' Key size for 2048 bit encryption algorithms
        ''' </summary>
        RSA = 2048

    End Enum

    ''' <summary>
    ''' Algorithms available for encryption / decryption
    ''' </summary>
    Public Enum Algorithm As Integer
        ''' <summary>
        ''' Values are implicit, 0 to 11 in declaration order. Inserting or reordering members
        ''' changes the integer of every later one, and binary serialization of this Serializable
        ''' class stores that integer. 0 is SHA1, so a new instance starts with SHA1.
        ''' </summary>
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
    ''' Types of encoding
    ''' </summary>
    Public Enum EncodingType As Integer
        ''' <summary>
        ''' HEX is 0 and therefore the default Encoding of a new instance.
        ''' </summary>
        HEX
        BASE_64
    End Enum


    ''' <summary>
    ''' Returns the encoded content
    ''' </summary>
    Private Function Encode(ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Returns the decoded content
    ''' </summary>
    Private Function Decode(ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' Returns the encoded content as bytes
    ''' </summary>
    Private Function EncodeBytes(ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Returns the decoded content as bytes
    ''' </summary>
    Private Function DecodeBytes(ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' Returns a byte array containing a hash of the provided Content using the specified algorithm
    ''' </summary>
    Private Function GenerateHash(ByVal Algorithm As HashAlgorithm, ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' Returns the encrypted content as bytes.
    ''' </summary>
    Private Function Encrypt(ByVal Algorithm As SymmetricAlgorithm, ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Returns the encrypted content as bytes.
    ''' </summary>
    Private Function Encrypt(ByVal Algorithm As SymmetricAlgorithm, ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' Returns the decrypted content as bytes.
    ''' </summary>
    Private Function DecryptContent(ByVal Content As Byte()) As Byte()

    End Function

    ''' <summary>
    ''' Returns the decrypted content as bytes.
    ''' </summary>
    Private Function DecryptContent(ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' converts the content from bytes to string
    ''' </summary>
    Private Function GetString(ByVal Content As Byte()) As String

    End Function

    ''' <summary>
    ''' converts the content from string to bytes
    ''' </summary>
    Private Function GetBytes(ByVal Content As String) As Byte()

    End Function

    ''' <summary>
    ''' Writes the specified content.
    ''' </summary>
    Private Sub WriteBytes(ByVal Content As Byte())

    End Sub


    ''' <summary>
    ''' Method for returning sensible default values for either the key or Init Vector.
    ''' </summary>
    Public Function GenerateSalt(ByVal KeySize As Integer) As Byte()

        'We need to determine the key size, should it not be specified
        Select Case EncryptionAlgorithm

            ' For the symmetric algorithms the caller's KeySize is overwritten with the matching
            ' KeySize enum value. RSA and every other algorithm keep the argument. Example: AES256
            ' gives 256 bits, which is 32 bytes.
            Case Algorithm.RC2
                KeySize = 64

            Case Algorithm.DES
                KeySize = 64

            Case Algorithm.TripleDES
                KeySize = 192

            Case Algorithm.AES
                KeySize = 128

            Case Algorithm.AES256
                KeySize = 256

            Case Algorithm.RSA


            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Returns a default key value based on the current algorithm and key size
    ''' </summary>
    Public Function GetKey() As Byte()

    End Function

    ''' <summary>
    ''' create a key from the given input string
    ''' </summary>
    Public Function DeriveKey(ByVal Password As String, ByVal KeySize As Integer) As Byte()

    End Function

    ''' <summary>
    ''' Returns a salt for use in key derivation
    ''' </summary>
    Public Function GetSalt() As Byte()

    End Function


    ''' <summary>
    ''' Get the current Key size
    ''' </summary>
    Public Function GetKeySize() As Integer

    End Function


    ''' <summary>
    ''' If a public key and a private key are specified this will validate that there is no problem with either them or the resultant RSA parameters.
    ''' </summary>
    Public Sub ValidateRSAKeys()

    End Sub

    'Odd little function to solve the space vs + conversion from QueryString to vb.net issue
    Private Function StrP(ByVal Input As String) As String

        ' Query-string decoding turns '+' into a space, which corrupts Base64 text. This turns
        ' spaces back into '+', so genuine spaces in Input also become '+'.
        Return Strings.Replace(Input, " ", "+")

    End Function

End Class


End Namespace
