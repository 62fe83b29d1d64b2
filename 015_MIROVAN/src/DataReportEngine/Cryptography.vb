' Declares a configurable cryptography object for the report engine. Callers pick an Algorithm and
' an EncodingType through the constructors or the designer-visible properties, then call the byte,
' string, file and hash methods. In the code shown, every property getter returns Nothing, True or
' a fixed value, and every setter keeps nothing. Each operation returns Nothing, True or 0 without
' reading its arguments. So no state passes from one call to the next, and no call order is
' required.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ComponentModel.Design.Serialization
Namespace DataReportEngine
    ''' <summary>
    ''' Marked Serializable, so a binary formatter persisting an instance writes all its private
    ''' fields, including _key and _password.
    ''' </summary>
    <System.Serializable()>
    Public Class Cryptography


        ''' <summary>
        ''' Bare file names with no directory part; any path built from them alone resolves against
        ''' the process's current directory.
        ''' </summary>
        Const _Public_Key As String = "public.key"
        Const _Private_Key As String = "private.key"

        Const PBKDF2_ITERATIONS As Integer = 58

        Const PBKDF2_SALTSIZE As Integer = 128

        ''' <summary>
        ''' Message texts grouped by the failure they describe: a missing key, algorithm or content,
        ''' a wrong provider, or a file that is absent, badly named, or cannot be created or read.
        ''' </summary>
        Const DefaultRsaKeysLocationError As String = "No encryption key was provided"
        Const DefaultAlgorithmError As String = "No algorithm was specified"
        Const DefaultNoContent As String = "No content was provided"

        Const InvalidCryptoProviderError As String = "An invalid cryptographic provider was specified for this method"

        Const FileNotFoundError As String = "The specified file does not exist"
        Const InvalidFilenameError As String = "The specified filename is invalid"
        Const CreateFileError As String = "Could not create file"
        Const ReadFileError As String = "Could not read file"

        ' Storage for properties
        Private _key As Byte()
        Private _saltSize As Byte()


        ''' <summary>
        ''' The Algorithm used for Cryptography.
        ''' </summary>
        Public Enum Algorithm
            ''' <summary>
            ''' The explicit numbers are what get stored when an Algorithm is saved as an integer,
            ''' so reordering the members would change the meaning of stored values. SHA512 is 11,
            ''' after RNG, so hash algorithms do not occupy one contiguous range.
            ''' </summary>
            SHA1 = 0
            SHA256 = 1
            SHA384 = 2
            AES = 3
            AES256 = 4
            TripleDES = 5
            RSA = 6
            RC2 = 7
            DES = 8
            MD5 = 9
            RNG = 10
            SHA512 = 11
        End Enum

        ''' <summary>
        ''' An enum field starts at zero, so a new instance holds SHA1 here until something assigns
        ''' it.
        ''' </summary>
        Dim _algorithm__ As Algorithm

        ''' <summary>
        ''' Stays Nothing until assigned; no member shown assigns it.
        ''' </summary>
        Dim _exception__ As System.Security.Cryptography.CryptographicException

        Dim _encoding__ As EncodingType

        ''' <summary>
        ''' Encoding Type that will be used for the encrypted result.
        ''' </summary>
        Public Enum EncodingType
            ''' <summary>
            ''' HEX is zero, so it is the value any unassigned EncodingType variable holds.
            ''' </summary>
            HEX = 0
            BASE_64 = 1
        End Enum


        ''' <summary>
        ''' Key Size.
        ''' </summary>
        Public Enum KeySize
            ''' <summary>
            ''' The values match the usual key lengths in bits, for example AES_256 = 256 and RSA =
            ''' 2048. RC2 and DES share 64, so converting 64 back to a name cannot tell them apart.
            ''' </summary>
            RC2 = 64
            DES = 64
            TripleDES = 192
            AES = 128
            AES_256 = 256
            RSA = 2048
        End Enum

        ''' <summary>
        ''' Initializes a new instance of the Cryptography object.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns through the property, whose setter keeps nothing, so the chosen algorithm does
        ''' not reach later calls.
        ''' </summary>
        Sub New(selectedAlgorithm As Algorithm)
            Me.EncryptionAlgorithm = selectedAlgorithm
        End Sub

        ''' <summary>
        ''' Sets the algorithm first, then the encoding; both go through setters that store nothing.
        ''' </summary>
        Sub New(selectedAlgorithm As Algorithm, selectedEncoding As EncodingType)
            Me.EncryptionAlgorithm = selectedAlgorithm
            Me.Encoding = selectedEncoding
        End Sub

        ''' <summary>
        ''' The Key that is used to encrypt and decrypt data.
        ''' </summary>
        <Description("The Key that is used to encrypt and decrypt data."), DisplayName("Key"), Category("Cryptography")>
        Public Property Key() As Byte()
            Get
                ' Always Nothing, even right after a value has been assigned, because the setter
                ' discards its input.
                Return Nothing
            End Get
            Set
            End Set
        End Property

        ''' <summary>
        ''' The Password property below neither reads nor writes this field.
        ''' </summary>
        Dim _password As String

        ''' <summary>
        ''' The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.
        ''' </summary>
        <Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data."), DisplayName("Password"), Category("Cryptography")>
        Public Property Password() As String
            Get
                ' Always Nothing, whatever was assigned, so callers must handle a Nothing
                ' password.
                Return Nothing
            End Get
            Set
            End Set
        End Property
        Dim _salt As Byte()

        ''' <summary>
        ''' The Salt that is used to Hash the Encryption Password.
        ''' </summary>
        <Description("The Salt that is used to Hash the Encryption Password."), DisplayName("Salt"), Category("Cryptography")>
        Public Property Salt() As Byte()
            Get
                ' Always Nothing; the _salt field below is not touched by either accessor.
                Return Nothing
            End Get
            Set
            End Set
        End Property

        ''' <summary>
        ''' The algorithm that will be used for encryption and decryption.
        ''' </summary>
        <Description("The algorithm that will be used for encryption and decryption."), DisplayName("Algorithm"), Category("Cryptography")>
        Public Property EncryptionAlgorithm() As Algorithm
            Get
                ' Nothing converts to enum value 0, so this always reads back as SHA1, even after
                ' assigning AES.
                Return Nothing
            End Get
            Set
            End Set
        End Property

        ''' <summary>
        ''' The format in which content is returned after encryption, or provided for decryption.
        ''' </summary>
        <Description("The format in which content is returned after encryption, or provided for decryption."), DisplayName("Encoding"), Category("Cryptography")>
        Public Property Encoding() As EncodingType
            Get
                ' Nothing converts to 0, so this always reads back as HEX.
                Return Nothing
            End Get
            Set
            End Set
        End Property


        ''' <summary>
        ''' If an encryption or decryption call returns false, then this will contain the exception.
        ''' </summary>
        <Description("If an encryption or decryption call returns false, then this will contain the exception."), DisplayName("Exception"), Category("Cryptography")>
        Public ReadOnly Property CryptoException() As CryptographicException
            Get
                ' Always Nothing, so a False or Nothing result from another call leaves no
                ' exception to inspect.
                Return Nothing
            End Get
        End Property


        ''' <summary>
        ''' Determines whether the currently specified algorithm is a hash.
        ''' </summary>
        <Description("Determines whether the currently specified algorithm is a hash."), DisplayName("Hash Algorithm"), Category("Cryptography")>
        Public ReadOnly Property IsHashAlgorithm() As Boolean
            Get
                ' Returns True for every algorithm, including symmetric ones such as AES or DES.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing for any input, including Nothing or an empty array.
        ''' </summary>
        Public Function Encrypt(data As Byte()) As Byte()
            Return Nothing
        End Function

        Public Function Decrypt(data As Byte()) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing rather than an encoded string, so callers chaining it into DecryptString
        ''' pass Nothing along.
        ''' </summary>
        Public Function EncryptString(text As String) As String
            Return Nothing
        End Function

        Public Function DecryptString(text As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns True without opening either path, so True does not show that targetPath exists
        ''' or was written.
        ''' </summary>
        Public Function EncryptFile(sourcePath As String, targetPath As String) As Boolean
            Return True
        End Function

        Public Function EncryptStringToFile(text As String, targetPath As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Also returns True without reading sourcePath, so a missing source file still yields
        ''' True.
        ''' </summary>
        Public Overloads Function DecryptFile(sourcePath As String, targetPath As String) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Returns Nothing whatever the selected algorithm or input text.
        ''' </summary>
        Public Function GenerateHash(text As String) As String
            Return Nothing
        End Function

        Public Sub Clear()
        End Sub

        ''' <summary>
        ''' Each private helper from here down returns Nothing, or does nothing in the case of
        ''' DecodeBytes, independent of the algorithm object or data passed in.
        ''' </summary>
        Private Function EncryptBytes(data As Byte()) As Byte()
            Return Nothing
        End Function

        Private Function EncryptText(text As String) As Byte()
            Return Nothing
        End Function

        Private Function EncodeBytes(data As Byte()) As Byte()
            Return Nothing
        End Function

        Private Function EncodeText(text As String) As Byte()
            Return Nothing
        End Function

        Private Function ComputeHash(hashAlgorithm As HashAlgorithm, text As String) As Byte()
            Return Nothing
        End Function

        Private Function TransformBytes(symmetricAlgorithm As SymmetricAlgorithm, data As Byte()) As Byte()
            Return Nothing
        End Function

        Private Function TransformText(symmetricAlgorithm As SymmetricAlgorithm, text As String) As Byte()
            Return Nothing
        End Function

        Private Function EncodeToBytes(data As Byte()) As Byte()
            Return Nothing
        End Function

        Private Function GetBytes(text As String) As Byte()
            Return Nothing
        End Function

        Private Function EncodeToString(data As Byte()) As String
            Return Nothing
        End Function

        Private Function DecodeFromString(text As String) As Byte()
            Return Nothing
        End Function

        Private Sub DecodeBytes(data As Byte())
        End Sub

        ''' <summary>
        ''' Returns Nothing for any size, including zero or negative values.
        ''' </summary>
        Public Function GenerateSalt(size As Int32) As Byte()
            Return Nothing
        End Function

        Public Function GetKey() As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing; neither passphrase nor saltLength is read.
        ''' </summary>
        Public Function DeriveKey(passphrase As String, saltLength As Int32) As Byte()
            Return Nothing
        End Function

        Public Function GetSalt() As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns 0 for every algorithm, not the matching KeySize value.
        ''' </summary>
        Public Function GetKeySize() As Int32
            Return 0
        End Function

        ''' <summary>
        ''' Completes without throwing for any state, so calling it gives no sign of whether key
        ''' files exist.
        ''' </summary>
        Public Sub ValidateRSAKeys()
        End Sub

        Private Function LoadRsaKeys(location As String) As String
            Return Nothing
        End Function

    End Class
End Namespace
