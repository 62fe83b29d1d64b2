Imports System.Security.Cryptography
Imports System.IO
Imports System.ComponentModel

' This part provides an Encryption Class for the MIROVAN Data Viewer.  Currently the algorithms supported include AES w/ 256-bit encryption with
' custom password salting for security purposes.
Namespace DataURIHelper

    ''' <summary>
    ''' Provides a class for performing standard cryptographic functions (Hashing, Encryption, Decryption) on data.
    ''' </summary>
    <Serializable()>
    Public Class Cryptography
#Region "Global Declarations"

        ''' <summary>
        ''' Represents the key to be used for encrypting and decrypting data.
        ''' </summary>
        ''' <remarks></remarks>
        Dim cKey() As Byte

        ''' <summary>
        ''' The name of the file that contains the RSA public key.
        ''' </summary>
        ''' <remarks></remarks>
        Const cPublicKeyFilename As String = "public.key"

        ''' <summary>
        ''' The name of the file that contains the RSA private key.
        ''' </summary>
        ''' <remarks></remarks>
        Const cPrivateKeyFilename As String = "private.key"

        ''' <summary>
        ''' The maximum length of an RSA key.
        ''' </summary>
        ''' <remarks></remarks>
        Const cMaxKeySize As Integer = 58

        ''' <summary>
        ''' The maximum length of a byte array that can be encrypted.
        ''' </summary>
        ''' <remarks></remarks>
        Const cMaxByteArrayLength As Integer = 128

        ''' <summary>
        ''' If the user has not specified a key to be used during encrypting and decrypting data, then generate a message and throw an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cNoKeyMessage As String = "No encryption key was provided"

        ''' <summary>
        ''' If the user does not specify the algorithm to be used to encrypt and decrypt data, then throw an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cNoAlgorithmMessage As String = "No algorithm was specified"

        ''' <summary>
        ''' If the user does not specify any content to be encrypted or decrypted, then throw an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cNoContent As String = "No content was provided"

        ''' <summary>
        ''' If the user specifies a cryptographic provide that is not supported, then throw an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cProviderNotSupported As String = "An invalid cryptographic provider was specified for this method"

        ''' <summary>
        ''' Ensure that if the user requests to encrypt or decrypt a file, that the file actually exists.
        ''' </summary>
        ''' <remarks></remarks>
        Const cFileDoesNotExist As String = "The specified file does not exist"

        ''' <summary>
        ''' If the filename is invalid, then throw an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cInvalidFilename As String = "The specified filename is invalid"

        ''' <summary>
        ''' Catch an exception if it is raised while attempting to create a file as a result of an encryption or decryption initiation.
        ''' </summary>
        ''' <remarks></remarks>
        Const cErrorCreatingFile As String = "Could not create file"

        ''' <summary>
        ''' Catch an exception if reading a file being created as a result of encryption or decryption causes an exception.
        ''' </summary>
        ''' <remarks></remarks>
        Const cErrorReadingFile As String = "Could not read file"

        ''' <summary>
        ''' Represents the salt to be used along with the password as a security precaution for key generation.
        ''' </summary>
        ''' <remarks></remarks>
        Dim cSalt() As Byte

        ''' <summary>
        ''' Password to be used during the generation of a key.
        ''' </summary>
        ''' <remarks></remarks>
        Dim cPassword As String

        Dim cVector() As Byte

        ''' <summary>
        ''' Represents the algorithm to be used for encrypting, decrypting, and hashing data.
        ''' </summary>
        ''' <remarks></remarks>
        Dim cAlgo As Algorithm

        ''' <summary>
        ''' Represents the type of format that content is provided in to be encrypted/decrypted, or what content is returned as after encrypting or decrypting data is complete.
        ''' </summary>
        ''' <remarks></remarks>
        Dim cEncode As EncodingType

        ''' <summary>
        ''' Represents the results of an exception thrown during encryption of decryption.  If an exception is raised, then the string content is returned as Nothing and the
        ''' boolean value provided as a return value is returned as False.
        ''' </summary>
        ''' <remarks></remarks>
        Dim _cException As System.Security.Cryptography.CryptographicException

#End Region

#Region "Enumerators"

        ''' <summary>
        ''' Represents the various algorithms supported for performing cryptographic functions.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum Algorithm

#Region "Hashes"

            ''' <summary>
            ''' The members have no explicit values, so each is numbered by its position from 0.
            ''' SHA1 = 0, SHA256 = 1, SHA384 = 2, AES = 3, AES256 = 4, TripleDES = 5, RSA = 6, RC2 =
            ''' 7, DES = 8, MD5 = 9, RNG = 10 and SHA512 = 11. The #Region blocks do not affect this
            ''' numbering. Reordering or inserting members changes the number stored for any value
            ''' already saved as an integer.
            ''' </summary>
            SHA1

            ''' <summary>
            ''' A stronger version of SHA-1.
            ''' </summary>
            ''' <remarks></remarks>
            SHA256

            ''' <summary>
            ''' An even stronger version of SHA-256.
            ''' </summary>
            ''' <remarks></remarks>
            SHA384

#End Region

#Region "Symmetric Keys"


            ''' <summary>
            ''' The AES encryption algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            AES

            ''' <summary>
            '''Triple AES encryption algorithm (refer to documentation to see the keysizes).
            ''' </summary>
            ''' <remarks></remarks>
            AES256

            ''' <summary>
            ''' Triple Data Encryption Standard
            ''' </summary>
            ''' <remarks></remarks>
            TripleDES

#End Region

#Region "Asymmetric Keys"

            ''' <summary>
            ''' The RSA encryption algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            RSA

#End Region

#Region "Weak Cryptography"

            ''' <summary>
            ''' RC2 Encryption algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            RC2

            ''' <summary>
            ''' Data ENcryption Standard
            ''' </summary>
            ''' <remarks></remarks>
            DES

#End Region

#Region "Weak Hashes"

            ''' <summary>
            ''' Message Digest 5 algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            MD5

            ''' <summary>
            ''' Not properly a hash algorithm, but generates a random string of characters
            ''' </summary>
            ''' <remarks></remarks>
            RNG

#End Region

            ''' <summary>
            ''' Declared last, so it takes the value 11 even though it is a hash. Add new members
            ''' after this one to keep the earlier numbers unchanged.
            ''' </summary>
            SHA512

        End Enum

        ''' <summary>
        ''' Represents the various encoding formats that can be used when requesting data be encrypted or decrypted, or requesting a hash be calculated.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum EncodingType

            ''' <summary>
            ''' Use Hexadecimal values to represent and read the content.
            ''' </summary>
            ''' <remarks></remarks>
            HEX

            ''' <summary>
            ''' Use a base of 64 to encode and decode the values.
            ''' </summary>
            ''' <remarks></remarks>
            BASE_64

        End Enum

        ''' <summary>
        ''' The valid key sizes for accepted symmetric algorithms.
        ''' </summary>
        ''' <remarks></remarks>
        Enum KeySize

            ''' <summary>
            ''' RC2 supports a variable key size between 40 and 2048.  Consider looking into this algorithm as the key size is directly related to the strength of the algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            RC2 = 64

            ''' <summary>
            ''' A DES key go between 8 and 16 bytes (64-128 bits).
            ''' </summary>
            ''' <remarks></remarks>
            DES = 64

            ''' <summary>
            ''' This is the strongest version of DES.  It goes from 192 (24 bytes) to 192 (24 bytes) in binary values. This is a good choice
            ''' for medium to strict encryption. For weak encryptions, go with DES or RC2 instead.
            ''' </summary>
            ''' <remarks></remarks>
            TripleDES = 192

            ''' <summary>
            ''' Keys can be 128, 192, or 256 bits in length.  Although 192 and 256 key sizes commonly go unsupported for this algorithm.
            ''' </summary>
            ''' <remarks></remarks>
            AES = 128

            ''' <summary>
            ''' AES-256 is a variant on Tripple-AES outlined in the documentation in this project.  Key sizes of 128, 192 or 256-bit messages are supported.
            ''' </summary>
            ''' <remarks></remarks>
            AES_256 = 256

            ''' <summary>
            ''' For this code to work properly, please keep this algorithm at 2048 bytes.
            ''' </summary>
            ''' <remarks></remarks>
            RSA = 2048

        End Enum

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Instantiates a new instance of the Cryptography class.
        ''' </summary>
        ''' <remarks></remarks>
        Sub New()

        End Sub

        ''' <summary>
        ''' Instantiates a new instance of the Cryptography class.
        ''' </summary>
        ''' <remarks></remarks>
        Sub New(ByVal algo As Algorithm)

        End Sub

        ''' <summary>
        ''' Instantiates a new instance of the Cryptography class.
        ''' </summary>
        ''' <remarks></remarks>
        Sub New(ByVal algo As Algorithm, ByVal encode As EncodingType)

        End Sub

#End Region

#Region "Properties"

#Region "Primary Properties"

        ''' <summary>
        ''' Gets or sets the binary key to be used during the encrypting and decrypting of data.
        ''' </summary>
        ''' <value>key: A byte array containing the key to be used during encryption and decryption.</value>
        ''' <returns></returns>
        <Description("The Key that is used to encrypt and decrypt data.")>
        <DisplayName("Key")>
        <Category("Cryptography")>
        Public Property Key() As Byte()
            Get
                Return Nothing
            End Get
            Set(ByVal value As Byte())
            End Set
        End Property


        ''' <summary>
        ''' Gets or sets the Password used for key generation during the decryption / encryption process.
        ''' </summary>
        ''' <value>A string containing the password used for key generation during the encryption and decryption process.</value>
        ''' <returns></returns>
        <Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.")>
        <DisplayName("Password")>
        <Category("Cryptography")>
        Public Property Password() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the salt that is used for adding another layer of security during the password based key generation process.
        ''' </summary>
        ''' <value>salt: A byte array containing the salt value that is used for generating a password based key.</value>
        ''' <returns></returns>
        <Description("The Salt that is used to Hash the Encryption Password.")>
        <Category("Cryptography")>
        <DisplayName("Salt")> Public Property Salt() As Byte()
            Get
                Return Nothing
            End Get
            Set(ByVal value() As Byte)
            End Set
        End Property

#End Region

#Region "Secondary Properties"

        ''' <summary>
        ''' Gets or sets the Encryption and Decryption algorithm to be used for transforming a binary or string value depending on the function called.
        ''' </summary>
        ''' <value>algo: An Algorithm type containing the algorithm to be used during the encryption and decryption of data content.</value>
        ''' <returns></returns>
        <Description("The algorithm that will be used for encryption and decryption.")>
        <DisplayName("Algorithm")>
        <Category("Cryptography")>
        Public Property EncryptionAlgorithm() As Algorithm
            Get
                Return Nothing
            End Get
            Set(ByVal value As Algorithm)
            End Set
        End Property

        ''' <summary>
        ''' This property determines the format to be presented decrypted or encrypted results for methods where string content is returned, as well as how results can
        ''' be extracted in methods where content is expected in hexadecimal format.
        ''' </summary>
        ''' <value>EncoingType: An EncoingType enumerated value representing how results should be formattedwhen returned.</value>
        ''' <returns></returns>
        <Description("The format in which content is returned after encryption, or provided for decryption.")>
        <DisplayName("Encoding")>
        <Category("Cryptography")>
        Public Property Encoding() As EncodingType
            Get
                Return Nothing
            End Get
            Set(ByVal value As EncodingType)
            End Set
        End Property

        ''' <summary>
        ''' If the GenerateHash(), Encrypt(), Decrypt(), EncryptFile(), DecryptFile(), EncryptStringToFile(), or DecryptFileToString() functions returns false, then
        ''' consult this property to determine exactly what happened.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        <DisplayName("Exception")>
        <Description("If an encryption or decryption call returns false, then this will contain the exception.")>
        <Category("Cryptography")>
        Public ReadOnly Property CryptoException() As System.Security.Cryptography.CryptographicException
            Get
                ' Reading this property does not reset the stored exception. It returns whatever
                ' was last recorded in _cException.
                Return _cException
            End Get
        End Property

        ''' <summary>
        ''' Determines if the currently selected encryption algorithm is a hash algorithm.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        <DisplayName("Hash Algorithm")>
        <Description("Determines whether the currently specified algorithm is a hash.")>
        <Category("Cryptography")>
        Public ReadOnly Property IsHashAlgorithm() As Boolean
            Get
                Select Case cAlgo
                    Case Algorithm.SHA1, Algorithm.SHA256, Algorithm.SHA384, Algorithm.SHA512, Algorithm.MD5, Algorithm.RNG
                        Return True
                    Case Else
                        Return False
                End Select
            End Get
        End Property

#End Region

#End Region

#Region "Methods"

#Region "Encrypt Methods"

        ''' <summary>
        ''' Encrypts binary content.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Encrypt(ByVal content() As Byte) As Byte()
            Return Nothing
        End Function

#End Region

#Region "Decrypt Methods"

        ''' <summary>
        ''' Decrypts binary content.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Decrypt(ByVal content() As Byte) As Byte()
            Return Nothing
        End Function


#End Region

#Region "Extended Usage"

        ''' <summary>
        ''' Encrypts string content and returns the output encrypted in the expected encoding type format.
        ''' </summary>
        ''' <param name="Content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function EncryptString(ByVal Content As String) As String
            Return Nothing
        End Function


        ''' <summary>
        ''' Decrypts string content based on how the call was made.
        ''' </summary>
        ''' <param name="Content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DecryptString(ByVal Content As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Encrypts a file and stores it to disk.
        ''' </summary>
        ''' <param name="file"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function EncryptFile(ByVal file As String, ByVal destination As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Encrypts a string content and stores it in a file.
        ''' </summary>
        ''' <param name="content">The string to encrypt.</param>
        ''' <param name="outputfile">The file to store the content in.</param>
        Public Function EncryptStringToFile(ByVal content As String, ByVal outputfile As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Decrypts a file and writes the contents to a file.
        ''' </summary>
        ''' <param name="file"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DecryptFile(ByVal file As String, ByVal destination As String) As Boolean
            Return False
        End Function


        ''' <summary>
        ''' Creates a string based hash by content that is based off of the currently loaded algorithm.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        Public Function GenerateHash(ByVal content As String) As String
            Return Nothing
        End Function

#End Region

        ''' <summary>
        ''' Clears the currently loaded Key and Salt values.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Clear()
        End Sub

#Region "Misc"

#Region "Helper Methods"

        ''' <summary>
        ''' Encrypts a binary byte array.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function __EncryptBinary(ByVal content() As Byte) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Encrypts a string into a byte array.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function __EncryptString(ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Convert the encrypted value to a byte array.
        ''' </summary>
        ''' <param name="outputBytes"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function __EncryptConv(ByVal outputBytes() As Byte) As Byte()
            Return Nothing

        End Function

        Private Function __EncryptStringConv(ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Hashes a string value using an algorithm based on a binary content value.
        ''' </summary>
        ''' <param name="crypto"></param>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetHash(ByVal crypto As HashAlgorithm, ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Decrypts a binary content using a symmetric algorithm.
        ''' </summary>
        ''' <param name="crypto"></param>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DecryptBinary(ByVal crypto As SymmetricAlgorithm, ByVal content() As Byte) As Byte()
            Return Nothing
        End Function


        ''' <summary>
        ''' Decrypts a base-64 encoded binary content using a symmetric algorithm.
        ''' </summary>
        ''' <param name="crypto"></param>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DecryptBase64(ByVal crypto As SymmetricAlgorithm, ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Decrypts a binary to string using an assymetric algorithm.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DecryptStringBinary(ByVal content() As Byte) As Byte()
            Return Nothing
        End Function

        Private Function DecryptStringBase64(ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Decryptes a string into a binary stream using an assymetric algorithm.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DecryptBinaryString(ByVal content() As Byte) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Decrypts a string that was encrypted in binary format that contains a RSA key.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DecryptBase64String(ByVal content As String) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Decryes string content using binary content values.
        ''' </summary>
        ''' <param name="content"></param>
        ''' <remarks></remarks>
        Private Sub DecryptByString(ByVal content() As Byte)


        End Sub

        ''' <summary>
        ''' Generates a Salt to be used for password based salt generation.
        ''' </summary>
        ''' <param name="length"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GenerateSalt(ByVal length As Integer) As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Retrieves the currently loaded key.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetKey() As Byte()
            Return Nothing
        End Function

        ''' <summary>
        ''' Uses the Salt and private key to derive a key based on the password generation classes.
        ''' </summary>
        ''' <param name="pw"></param>
        ''' <param name="length"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DeriveKey(ByVal pw As String, ByVal length As Integer) As Byte()

            Return Nothing

        End Function

        ''' <summary>
        ''' Retrieves the salt value from the encrypted key.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetSalt() As Byte()

            Return Nothing

        End Function

        ''' <summary>
        ''' Retrieves the key size of the encrypted key.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetKeySize() As Integer

            Return Nothing

        End Function

        ''' <summary>
        ''' Checks to see if both the public key is valid.
        ''' </summary>
        ''' <remarks></remarks>
        Sub ValidateRSAKeys()

        End Sub

        ''' <summary>
        ''' Returns content as string content.
        ''' </summary>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CheckContent(ByVal value As String) As String
            Return Nothing

        End Function

#End Region

#End Region

#End Region

    End Class

#Region "Views"

#Region "DataBPKBuilderRead Class"

    ''' <summary>
    ''' Represents a Builder for Read-Only Data Bound Publishing Keys (BPK).
    ''' </summary>
    <Serializable()>
    Public Class DataBPKBuilderRead
        Inherits DataURIBuilder

        ''' <summary>
        ''' Each constructor passes its argument unchanged to the matching DataURIBuilder
        ''' constructor. Any parsing of the string or Uri therefore happens in the base class.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal e As String)
            MyBase.New(e)
        End Sub
        Public Sub New(ByVal e As Uri)
            MyBase.New(e)
        End Sub

#Region "File"

        ''' <summary>
        ''' Opens a File Dialog to Select a Resource to Open and Parse.
        ''' </summary>
        ''' <returns></returns>
        <Category("Location")>
        <Description("The File resource referenced by the URI.")>
        <DisplayName("File")>
        <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <OpenFolderAttribute(True)>
        <RefreshProperties(RefreshProperties.All)>
        Public Overrides Property File As String
            Get
                ' The override exists to carry the file editor and display attributes. Reads and
                ' writes go straight to DataURIBuilder.File, so the stored value and any checks on
                ' it stay in the base class.
                Return MyBase.File
            End Get
            Set(ByVal value As String)
                ' RefreshProperties.All makes the grid query every property again after this
                ' assignment. Values that depend on File then redraw without further code.
                MyBase.File = value
            End Set
        End Property

#End Region

    End Class

#End Region

#Region "DataBPKBuilderWrite Class"

    ''' <summary>
    ''' Binary serialization of this type also needs DataURIBuilder to be marked Serializable,
    ''' because the fields of every base class are written too. Apart from its description text,
    ''' this class matches DataBPKBuilderRead.
    ''' </summary>
    <Serializable()>
    Public Class DataBPKBuilderWrite
        Inherits DataURIBuilder
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal e As String)
            MyBase.New(e)
        End Sub
        Public Sub New(ByVal e As Uri)
            MyBase.New(e)
        End Sub

#Region "File"

        ''' <summary>
        ''' After the User Picks or Defines a File Overwrites the Existing One.  It will no Attempt to Create a File Resource.
        ''' </summary>
        ''' <returns></returns>
        <RefreshProperties(RefreshProperties.All)>
        <Description("The File resource referenced by the URI.")>
        <Category("Location")>
        <Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))>
        <OpenFolderAttribute(True)>
        <DisplayName("File")>
        Public Overrides Property File As String
            Get
                Return MyBase.File
            End Get
            Set(ByVal value As String)
                ' The value is stored as-is in the base class. This setter does not create or open
                ' a file itself.
                MyBase.File = value
            End Set
        End Property

#End Region

    End Class

#End Region

#End Region

End Namespace
