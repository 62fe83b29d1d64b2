Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports Licensing
Imports System.Reflection.BindingFlags
Imports System.Linq.Expressions
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> <Serializable()> _
Public Class Cryptography

#Region "Enumerations"
    ''' <summary>
    ''' Supported Symmetric Key and Hash Algorithms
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
    ''' Supported Key Sizes for Algorithms
    ''' </summary>
    Public Enum KeySize
        RC2 = 64
        DES = 64
        TripleDES = 192
        AES = 128
        AES_256 = 256
        RSA = 2048
    End Enum
    ''' <summary>
    ''' Available encoding options
    ''' </summary>
    Public Enum EncodingType
        HEX
        BASE_64
    End Enum
#End Region
#Region "Internal Variables"
    Private _cipherKey As Byte()
    Private _key As Byte()
    Private _password As String
    Private _salt As Byte()
    Private _algorithm As Algorithm
    Private _cryptoException As CryptographicException
    Private _encoding As EncodingType
    Private Const PublicKeyName As String = "public.key"
    Private Const PrivateKeyName As String = "private.key"
    Private Const MinKeySize As Integer = 58
    Private Const MaxKeySize As Integer = 128
#End Region
#Region "Public Properties"
    ''' <summary>
    ''' The Key that is used to encrypt and decrypt data.
    ''' </summary>
    ''' <value>Byte array of data.</value>
    ''' <returns>Returns a byte array.</returns>
    <Category("Cryptography")> <DisplayName("Key")> <Description("The Key that is used to encrypt and decrypt data.")> Public Property Key() As Byte()
        Set(ByVal value As Byte())
            _key = value
            _cipherKey = value
        End Set
        Get
            Return _key
        End Get
    End Property
    ''' <summary>
    ''' The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    <Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.")> <Category("Cryptography")> <DisplayName("Password")> Public Property Password() As String
        Set(ByVal value As String)
            _password = value
        End Set
        Get
            Return _password
        End Get
    End Property
    ''' <summary>
    ''' The Salt that is used to Hash the Encryption Password.
    ''' </summary>
    ''' <value>Byte array.</value>
    ''' <returns>Byte array.</returns>
    <Category("Cryptography")> <Description("The Salt that is used to Hash the Encryption Password.")> <DisplayName("Salt")> Public Property Salt() As Byte()
        Set(ByVal value As Byte())
            _salt = value
        End Set
        Get
            Return _salt
        End Get
    End Property
    ''' <summary>
    ''' The algorithm that will be used for encryption and decryption.
    ''' </summary>
    ''' <value>AES256.</value>
    ''' <returns>Supported algorithms (AES, AES256, RSA, TripleDES, RC2, DES).</returns>
    <Category("Cryptography")> <DisplayName("Algorithm")> _
    <Description("The algorithm that will be used for encryption and decryption.")> _
    Public Property EncryptionAlgorithm() As Algorithm
        Set(ByVal value As Algorithm)
            _algorithm = value
        End Set
        Get
            Return _algorithm
        End Get
    End Property
    ''' <summary>
    ''' The format in which content is returned after encryption, or provided for decryption.
    ''' </summary>
    ''' <value>Base64.</value>
    ''' <returns>Base64.</returns>
    <DisplayName("Encoding")> <Description("The format in which content is returned after encryption, or provided for decryption.")> <Category("Cryptography")> _
    Public Property Encoding() As EncodingType
        Set(ByVal value As EncodingType)
            _encoding = value
        End Set
        Get
            Return _encoding
        End Get
    End Property
    ''' <summary>
    ''' If an encryption or decryption call returns false, then this will contain the exception.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Cryptographic Exception</returns>
    <DisplayName("Exception")> <Category("Cryptography")> <Description("If an encryption or decryption call returns false, then this will contain the exception.")> _
    Public ReadOnly Property CryptoException() As CryptographicException
        Get
            Return _cryptoException
        End Get
    End Property
    ''' <summary>
    ''' Determines whether the currently specified algorithm is a hash.
    ''' </summary>
    ''' <value>Boolean</value>
    <Category("Cryptography")> <DisplayName("Hash Algorithm")> <Description("Determines whether the currently specified algorithm is a hash.")> _
    Public ReadOnly Property IsHashAlgorithm() As Boolean
        Get
            Return True
        End Get
    End Property
#End Region
#Region "Constrcutor"
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(Cryptography))
    End Sub
    ''' <summary>
    ''' Provides symmetric encryption (AES 256, AES, TripleDES, RC2 and DES), RSA encryption and hashing.
    ''' </summary>
    Public Sub New()
        'set default value
        _algorithm = Algorithm.AES256
    End Sub
    ''' <summary>
    ''' Provides symmetric encryption (AES 256, AES, TripleDES, RC2 and DES), RSA encryption and hashing.
    ''' </summary>
    ''' <param name="cryptoAlgorithm">The algorithm to use.</param>
    Public Sub New(ByVal cryptoAlgorithm As Algorithm)
        'set default value
        _algorithm = cryptoAlgorithm
    End Sub
    ''' <summary>
    ''' Provides symmetric encryption (AES 256, AES, TripleDES, RC2 and DES), RSA encryption and hashing.
    ''' </summary>
    ''' <param name="cryptoAlgorithm">The algorithm to use.</param>
    ''' <param name="outputEncoding">The format of the returned content.</param>
    Public Sub New(ByVal cryptoAlgorithm As Algorithm, ByVal outputEncoding As EncodingType)
        'set default value
        _algorithm = cryptoAlgorithm
        _encoding = outputEncoding
    End Sub
#End Region
#Region "Errors / Exceptions"
    Private Const e_noKey As String = "No encryption key was provided"
    Private Const e_noAlg As String = "No algorithm was specified"
    Private Const e_noContent As String = "No content was provided"
    Private Const e_invalidKey As String = "An invalid cryptographic provider was specified for this method"
    Private Const e_fDNE As String = "The specified file does not exist"
    Private Const e_fName As String = "The specified filename is invalid"
    Private Const e_cFile As String = "Could not create file"
    Private Const e_rFile As String = "Could not read file"

#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Encrypts the byte array provided with the key that has been specified.
    ''' </summary>
    ''' <param name="content">Byte array.</param>
    ''' <returns>Byte array containing cipher text of data.</returns>
    Public Function Encrypt(ByVal content() As Byte) As Byte()
        Return EncryptContent(content)
    End Function
    ''' <summary>
    ''' Decrypts the byte array provided with the key that has been specified.
    ''' </summary>
    ''' <param name="content">Byte array.</param>
    ''' <returns>Byte array containing plain text.</returns>
    Public Function Decrypt(ByVal content() As Byte) As Byte()
        Return DecryptContent(content)
    End Function
    ''' <summary>
    ''' Encrypts the string provided with the key that has been specified.
    ''' </summary>
    ''' <param name="content">String.</param>
    ''' <returns>Base64 string containing cipher text of data.</returns>
    Public Function EncryptString(ByVal content As String) As String
        Dim cipherText() As Byte = EncryptText(content)
        If cipherText Is Nothing Then
            Return Nothing
        End If
        Return Convert.ToBase64String(cipherText)
    End Function
    ''' <summary>
    ''' Decrypts the Base64 string provided with the key that has been specified.
    ''' </summary>
    ''' <param name="content">String.</param>
    ''' <returns>String containing plain text.</returns>
    Public Function DecryptString(ByVal content As String) As String
        Dim plainText() As Byte = DecryptText(content)
        If plainText Is Nothing Then
            Return Nothing
        End If
        Return System.Text.Encoding.UTF8.GetString(plainText)
    End Function
    ''' <summary>
    ''' Encrypts the specified file and writes the cipher text to the provided destination path.
    ''' </summary>
    ''' <param name="sourceFile">String containing a fully qualified path to a file.</param>
    ''' <param name="destinationFile">String containing a fully qualified path to a file.</param>
    ''' <returns>Boolean.</returns>
    ''' <remarks>File and stream encryption can be done with AES, 3DES, RC2 and DES.
    ''' </remarks>
    Public Function EncryptFile(ByVal sourceFile As String, ByVal destinationFile As String) As Boolean
        If Not File.Exists(sourceFile) Then
            Me._cryptoException = New CryptographicException(e_fDNE)
            Return False
        End If
        Dim cipherText() As Byte = EncryptContent(File.ReadAllBytes(sourceFile))
        If cipherText Is Nothing Then
            Return False
        End If
        File.WriteAllBytes(destinationFile, cipherText)
        Return True
    End Function
    ''' <summary>
    ''' Encrypts the specified string and writes the cipher text to the provided destination path. 
    ''' </summary>
    ''' <param name="sourceString">String content.</param>
    ''' <param name="destinationFile">String containing a fully qualified path to a file.</param>
    ''' <returns>Boolean.</returns>
    ''' <remarks>File and stream encryption can be done with AES, 3DES, RC2 and DES.</remarks>
    Public Function EncryptStringToFile(ByVal sourceString As String, ByVal destinationFile As String) As Boolean
        Dim cipherText() As Byte = EncryptText(sourceString)
        If cipherText Is Nothing Then
            Return False
        End If
        File.WriteAllBytes(destinationFile, cipherText)
        Return True
    End Function
    ''' <summary>
    ''' Decrypts the specified file and writes the plain text to the provided destination path.
    ''' </summary>
    ''' <param name="sourceFile">String containing a fully qualified path to a file.</param>
    ''' <param name="destinationFile">String containing a fully qualified path to a file.</param>
    ''' <returns>Boolean.</returns>
    ''' <remarks>File and stream encryption can be done with AES, 3DES, RC2 and DES.</remarks>
    Public Function DecryptFile(ByVal sourceFile As String, ByVal destinationFile As String) As Boolean
        If Not File.Exists(sourceFile) Then
            Me._cryptoException = New CryptographicException(e_fDNE)
            Return False
        End If
        Dim plainText() As Byte = DecryptContent(File.ReadAllBytes(sourceFile))
        If plainText Is Nothing Then
            Return False
        End If
        File.WriteAllBytes(destinationFile, plainText)
        Return True
    End Function
    ''' <summary>
    ''' Calculates a hash of the provided content. The available hash algorithms 
    ''' are SHA1, SHA256, SHA384, SHA512 and MD5.
    ''' </summary>
    ''' <param name="content">String.</param>
    ''' <returns>String in the format given by the Encoding property.</returns>
    Public Function GenerateHash(ByVal content As String) As String
        Return HashString(content)
    End Function
    ''' <summary>
    ''' Clears the sensitive data contained in this object. This method should be used when 
    ''' you are finished using this object.
    ''' </summary>
    Public Sub Clear()
        ' Clear the array contents.
        If Not (_cipherKey Is Nothing) Then
            Array.Clear(_cipherKey, 0, _cipherKey.Length)
        End If
        ' Clear the property value.
        _cipherKey = Nothing
        _key = Nothing
    End Sub

#End Region

#Region "Symmetric Encryption Functions"

#Region "Byte Array <-> String Array Functions"
    Private Function EncryptContent(ByVal content() As Byte) As Byte()
        ' Throw exception if the encryption key has not yet been specified.
        If (Me._cipherKey Is Nothing) Then
            Throw New ArgumentException(e_noKey)
        End If

        Me._cryptoException = Nothing

        Dim _plainText() As Byte
        If content Is Nothing Then
            ' Nothing to encrypt.
            Return Nothing
        Else
            _plainText = content
        End If
        ' Determine what symmetric algorithm object is returned based on the 
        ' cryptography provider specified.
        Dim encProvider As SymmetricAlgorithm
        Select Case Me._algorithm

            Case Algorithm.AES256
                ' Return encProvider to an AES engine object.
                encProvider = New AesCryptoServiceProvider()
            Case Algorithm.AES
                ' Return encProvider to an AES engine object.
                encProvider = New AesCryptoServiceProvider()
            Case Algorithm.TripleDES
                ' Return encProvider to a triple DES engine object.
                encProvider = New TripleDESCryptoServiceProvider()
            Case Algorithm.RC2
                ' Return encProvider to an RC2 engine object.
                encProvider = New RC2CryptoServiceProvider()
            Case Algorithm.DES
                ' Return encProvider to a DES engine object.
                encProvider = New DESCryptoServiceProvider()
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        Dim result As Byte()
        Try
            ' Encrypt the byte array using the specified algorithm.
            result = EncryptWithProvider(encProvider, _plainText)
        Catch ex As CryptographicException
            ' Catch any cryptographic exceptions, set the object property, 
            ' and return null.
            Me._cryptoException = ex
            Return Nothing
        End Try
        ' Return the encrypted byte array.
        Return result
    End Function
    Private Function EncryptText(ByVal content As String) As Byte()

        'The content was NULL or nothing
        If content Is Nothing Then
            ' throw argument exception.
            Throw New ArgumentException(e_noContent)
        End If

        'clear exception
        Me._cryptoException = Nothing
        ' Initialize a byte array to the plain text string.
        Dim plainTextBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(content)
        ' Determine what symmetric algorithm object is returned based on the 
        ' cryptography provider specified.
        Dim encProvider As SymmetricAlgorithm
        Select Case Me._algorithm
            Case Algorithm.AES256
                ' Return encProvider to an AES engine object.
                encProvider = New AesCryptoServiceProvider()
            Case Algorithm.AES
                ' Return encProvider to an AES engine object.
                encProvider = New AesCryptoServiceProvider()
            Case Algorithm.TripleDES
                ' Return encProvider to a triple DES engine object.
                encProvider = New TripleDESCryptoServiceProvider()
            Case Algorithm.RC2
                ' Return encProvider to an RC2 engine object.
                encProvider = New RC2CryptoServiceProvider()
            Case Algorithm.DES
                ' Return encProvider to a DES engine object.
                encProvider = New DESCryptoServiceProvider()
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        Dim result As Byte()
        Try
            ' Encrypt the byte array using the specified algorithm.
            result = EncryptWithProvider(encProvider, plainTextBytes)
        Catch ex As CryptographicException
            ' Catch any cryptographic exceptions, set the object property, 
            ' and return null.
            Me._cryptoException = ex
            Return Nothing
        End Try
        ' Return the encrypted byteArray.
        Return result
    End Function
    Private Function DecryptContent(ByVal content() As Byte) As Byte()
        ' Throw exception if the encryption key has not yet been specified.
        If (Me._cipherKey Is Nothing) Then
            Throw New ArgumentException(e_noKey)
        End If

        Me._cryptoException = Nothing

        Dim _cipherText() As Byte
        If content Is Nothing Then
            ' Nothing to decrypt.
            Return Nothing
        Else
            _cipherText = content
        End If
        ' Determine what symmetric algorithm object is returned based on the 
        ' cryptography provider specified.
        Dim decProvider As SymmetricAlgorithm
        Select Case Me._algorithm

            Case Algorithm.AES256
                ' Return decProvider to an AES engine object.
                decProvider = New AesCryptoServiceProvider()
            Case Algorithm.AES
                ' Return decProvider to an AES engine object.
                decProvider = New AesCryptoServiceProvider()
            Case Algorithm.TripleDES
                ' Return decProvider to a triple DES engine object.
                decProvider = New TripleDESCryptoServiceProvider()
            Case Algorithm.RC2
                ' Return decProvider to an RC2 engine object.
                decProvider = New RC2CryptoServiceProvider()
            Case Algorithm.DES
                ' Return decProvider to a DES engine object.
                decProvider = New DESCryptoServiceProvider()
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        Dim result As Byte()
        Try
            ' Decrypt the byte array using the specified algorithm.
            result = DecryptWithProvider(decProvider, Convert.ToBase64String(_cipherText))
        Catch ex As CryptographicException
            ' Catch any cryptographic exceptions, set the object property, 
            ' and return null.
            Me._cryptoException = ex
            Return Nothing
        End Try
        ' Return the decrypted byteArray.
        Return result
    End Function
    Private Function DecryptText(ByVal content As String) As Byte()

        'The content was NULL or nothing
        If content Is Nothing Then
            ' throw argument exception.
            Throw New ArgumentException(e_noContent)
        End If

        'clear exception
        Me._cryptoException = Nothing
        ' Determine what symmetric algorithm object is returned based on the 
        ' cryptography provider specified.
        Dim decProvider As SymmetricAlgorithm
        Select Case Me._algorithm
            Case Algorithm.AES256
                ' Return decProvider to an AES engine object.
                decProvider = New AesCryptoServiceProvider()
            Case Algorithm.AES
                ' Return decProvider to an AES engine object.
                decProvider = New AesCryptoServiceProvider()
            Case Algorithm.TripleDES
                ' Return decProvider to a triple DES engine object.
                decProvider = New TripleDESCryptoServiceProvider()
            Case Algorithm.RC2
                ' Return decProvider to an RC2 engine object.
                decProvider = New RC2CryptoServiceProvider()
            Case Algorithm.DES
                ' Return decProvider to a DES engine object.
                decProvider = New DESCryptoServiceProvider()
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        Dim result As Byte()
        Try
            ' Decrypt the Base64 cipher text using the specified algorithm.
            result = DecryptWithProvider(decProvider, content)
        Catch ex As CryptographicException
            ' Catch any cryptographic exceptions, set the object property, 
            ' and return null.
            Me._cryptoException = ex
            Return Nothing
        End Try
        ' Return the decrypted byteArray.
        Return result
    End Function
#End Region
#Region "Provider Functions"
    Private Function HashWithProvider(ByVal hashProvider As HashAlgorithm, ByVal content As String) As Byte()
        'clear exception
        Me._cryptoException = Nothing

        Try

            Return hashProvider.ComputeHash(System.Text.Encoding.UTF8.GetBytes(content))

        Catch ex As Exception

            'return nothing
            Return Nothing
        End Try

    End Function
    Private Function EncryptWithProvider(ByVal encProvider As SymmetricAlgorithm, ByVal content As Byte()) As Byte()
        'clear exception
        Me._cryptoException = Nothing

        Try

            ' Declare variables for encryption operation.
            Using encrypt_transform As ICryptoTransform = _
                encProvider.CreateEncryptor(Me._cipherKey, encProvider.IV)

            ' Encrypt the content and place the IV in front of the cipher text.
            Dim cipherText() As Byte = encrypt_transform.TransformFinalBlock(content, 0, content.Length)
            Dim result(encProvider.IV.Length + cipherText.Length - 1) As Byte
            Buffer.BlockCopy(encProvider.IV, 0, result, 0, encProvider.IV.Length)
            Buffer.BlockCopy(cipherText, 0, result, encProvider.IV.Length, cipherText.Length)
            Return result
            End Using

        Catch ex As Exception

            'return nothing
            Me._cryptoException = If(TryCast(ex, CryptographicException), New CryptographicException(ex.Message, ex))
            Return Nothing
        Finally
            encProvider.Clear()
        End Try

    End Function
    Private Function DecryptWithProvider(ByVal decProvider As SymmetricAlgorithm, ByVal content As String) As Byte()
        'clear exception
        Me._cryptoException = Nothing

        Try

            ' Read the IV that is placed in front of the cipher text.
            Dim cipherBytes() As Byte = Convert.FromBase64String(content)
            Dim iv(decProvider.IV.Length - 1) As Byte
            Buffer.BlockCopy(cipherBytes, 0, iv, 0, iv.Length)

            ' Declare variables for decryption.
            Using decrypt_transform As ICryptoTransform = _
                decProvider.CreateDecryptor(Me._cipherKey, iv)

            Return decrypt_transform.TransformFinalBlock(cipherBytes, iv.Length, cipherBytes.Length - iv.Length)
            End Using

        Catch ex As Exception
            ' Return nothing
            Me._cryptoException = If(TryCast(ex, CryptographicException), New CryptographicException(ex.Message, ex))
            Return Nothing
        Finally
            decProvider.Clear()
        End Try

    End Function
#End Region
#End Region
#Region "Hash Functions"
    Private Function HashBytes(ByVal content() As Byte) As Byte()

        ' Throw exception if the content has not yet been specified.
        If (content Is Nothing) Then
            Throw New ArgumentException(e_noContent)
        End If

        Dim result As Byte()

        'clear exception
        Me._cryptoException = Nothing

        'Declare a hash provider
        Dim hashProvider As HashAlgorithm
        'specify the provider
        Select Case Me._algorithm
            Case Algorithm.SHA1
                'set provider
                hashProvider = SHA1CryptoServiceProvider.Create()
                Exit Select

            Case Algorithm.SHA256
                'set provider
                hashProvider = SHA256Managed.Create()
                Exit Select
            Case Algorithm.SHA512
                hashProvider = SHA512Managed.Create()
                Exit Select
            Case Algorithm.SHA384
                'set provider
                hashProvider = SHA384Managed.Create()
                Exit Select
            Case Algorithm.MD5
                'set provider
                hashProvider = MD5CryptoServiceProvider.Create()
                Exit Select
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        'compute hash
        Try
            result = hashProvider.ComputeHash(content)
        Catch ex As CryptographicException
            'set exception
            Me._cryptoException = ex
            'return nothing
            Return Nothing
        End Try
        'return result
        Return result
    End Function
    Private Function HashText(ByVal content As String) As Byte()
        ' Throw exception if the content has not yet been specified.
        If (content Is Nothing) Then
            Throw New ArgumentException(e_noContent)
        End If

        Dim b() As Byte
        b = System.Text.Encoding.UTF8.GetBytes(content)

        Dim result As Byte()

        'clear exception
        Me._cryptoException = Nothing

        'Declare a hash provider
        Dim hashProvider As HashAlgorithm
        'specify the provider
        Select Case Me._algorithm
            Case Algorithm.SHA1
                'set provider
                hashProvider = SHA1CryptoServiceProvider.Create()
                Exit Select

            Case Algorithm.SHA256
                'set provider
                hashProvider = SHA256Managed.Create()
                Exit Select
            Case Algorithm.SHA512
                hashProvider = SHA512Managed.Create()
                Exit Select
            Case Algorithm.SHA384
                'set provider
                hashProvider = SHA384Managed.Create()
                Exit Select
            Case Algorithm.MD5
                'set provider
                hashProvider = MD5CryptoServiceProvider.Create()
                Exit Select
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select

        'compute hash
        Try
            result = hashProvider.ComputeHash(b)
        Catch ex As CryptographicException
            'set exception
            Me._cryptoException = ex
            'return nothing
            Return Nothing
        End Try
        'return result
        Return result
    End Function
    Private Function HashToString(ByVal content As Byte()) As String
        Dim b() As Byte
        b = Me.HashBytes(content)
        If b Is Nothing Then
            Return Nothing
        End If
        Dim val As String
        If Me._encoding = EncodingType.HEX Then
            val = BitConverter.ToString(b).Replace("-", "")
        Else
            val = Convert.ToBase64String(b)
        End If
        Return val
    End Function
    Private Function HashString(ByVal content As String) As String
        ' Throw exception if the content has not yet been specified.
        If (content Is Nothing) Then
            Throw New ArgumentException(e_noContent)
        End If
        Return HashToString(System.Text.Encoding.UTF8.GetBytes(content))
    End Function
#End Region

#Region "Asymmetric Encryption Functions"
    Private Function EncryptAsymmetric(ByVal content As String) As Byte()

        ' Throw exception if the encryption key has not yet been specified.
        If (Me._cipherKey Is Nothing) Then
            Throw New ArgumentException(e_noKey)
        End If
        'clear exception
        Me._cryptoException = Nothing
        ' Initialize a byte array to the plain text string.
        Dim plainTextBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(content)

        Select Case Me._algorithm
            Case Algorithm.RSA
                ' Create the RSA encryption engine.
                Dim rsaEngine As New RSACryptoServiceProvider()
                'import key
                rsaEngine.ImportCspBlob(Me._cipherKey)
                ' Encrypt the byte array using the specified algorithm.
                Dim encryptedBuffer() As Byte = rsaEngine.Encrypt(plainTextBytes, False)
                rsaEngine.Clear()
                rsaEngine = Nothing
                ' Clear the plain text.
                Me.ClearBytes(plainTextBytes)
                ' Return the encrypted byte array.
                Return encryptedBuffer

            Case Else
                ' Encryption algorithm for RSA must be used.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select
    End Function
    Private Sub ClearBytes(ByVal content As Byte())
        ' Clear the array contents.
        If Not (content Is Nothing) Then
            Array.Clear(content, 0, content.Length)
        End If
    End Sub
#End Region
#Region "Key / Salt  Generation"
    Public Function GenerateSalt(ByVal length As Integer) As Byte()
        'validate size
        If length < MinKeySize Then
            Throw New ArgumentException(e_noKey)
        End If

        'if the size is within range then make a random salt
        If length >= MinKeySize And length <= MaxKeySize Then
            Dim saltBytes As Byte()
            Dim rngProvider As New RNGCryptoServiceProvider
            ReDim saltBytes(length - 1)
            rngProvider.GetBytes(saltBytes)
            Return saltBytes
        Else
            ' Throw argument exception.
            Throw New ArgumentException(e_invalidKey)
        End If
    End Function
    ''' <summary>
    ''' Generates a key for the symmetric encryption algorithm.
    ''' </summary>
    ''' <returns>Returns a byte array.</returns>
    Public Function GetKey() As Byte()
        Me._cryptoException = Nothing
        ' Throw exception if an algorithm has not yet been specified.
        If Me._algorithm = Nothing Then
            Throw New ArgumentException(e_noAlg)
        End If
        ' Determine the key length based on the specified algorithm.
        Dim size As Integer
        Select Case Me._algorithm

            Case Algorithm.AES256
                size = KeySize.AES_256
            Case Algorithm.AES
                size = KeySize.AES
            Case Algorithm.TripleDES
                size = KeySize.TripleDES
            Case Algorithm.RC2
                size = KeySize.RC2
            Case Algorithm.DES
                size = KeySize.DES
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select
        ' Call the random generator to create a key of the necessary length.
        Dim newKey(size \ 8 - 1) As Byte
        Dim rngProvider As New RNGCryptoServiceProvider
        rngProvider.GetBytes(newKey)
        Return newKey
    End Function
    ''' <summary>
    ''' Derives a key for the symmetric algorithm from a password and a random salt. 
    ''' </summary>
    ''' <param name="passphrase">String.</param>
    ''' <param name="saltSize">Size of the random salt in bytes.</param>
    ''' <returns>Byte array.</returns>
    ''' <remarks>The generated salt is kept in the Salt property. The key length
    ''' is given by the algorithm property.</remarks>
    Public Function DeriveKey(ByVal passphrase As String, ByVal saltSize As Integer) As Byte()
        Me._cryptoException = Nothing
        ' Throw exception if an algorithm has not yet been specified.
        If Me._algorithm = Nothing Then
            Throw New ArgumentException(e_noAlg)
        End If
        ' Throw exception if the password is not provided.
        If passphrase = Nothing Then
            Throw New ArgumentException(e_noKey)
        End If
        ' Throw exception if the salt size is not provided.
        If saltSize = Nothing Then
            Throw New ArgumentException(e_noKey)
        End If
        ' Derive the key bytes and keep the generated salt.
        Dim deriveBytes As New Rfc2898DeriveBytes(passphrase, saltSize)
        Me._salt = deriveBytes.Salt
        ' Return symmetric object based on the specified algorithm.
        ' Specify the key length based on the algorithm provided.
        Select Case Me._algorithm

            Case Algorithm.AES256
                Return deriveBytes.GetBytes(KeySize.AES_256 \ 8)
            Case Algorithm.AES
                Return deriveBytes.GetBytes(KeySize.AES \ 8)

            Case Algorithm.TripleDES
                Return deriveBytes.GetBytes(KeySize.TripleDES \ 8)
            Case Algorithm.RC2
                Return deriveBytes.GetBytes(KeySize.RC2 \ 8)
            Case Algorithm.DES
                Return deriveBytes.GetBytes(KeySize.DES \ 8)
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Returns the salt that is used for key derivation.
    ''' </summary>
    ''' <returns>Byte array.</returns>
    Public Function GetSalt() As Byte()
        ' Throw exception if an algorithm has not yet been specified.
        If Me._algorithm = Nothing Then
            Throw New ArgumentException(e_noAlg)
        End If
        Return Me._salt
    End Function
    ''' <summary>
    ''' Return the plaintext secret key size in bits.
    ''' </summary>
    ''' <returns>Integer.</returns>
    Public Function GetKeySize() As Integer
        ' Throw exception if an algorithm has not yet been specified.
        If Me._algorithm = Nothing Then
            Throw New ArgumentException(e_noAlg)
        End If
        ' Return the key length based on the algorithm provided.
        Select Case Me._algorithm
            Case Algorithm.AES256
                Return KeySize.AES_256
            Case Algorithm.AES
                Return KeySize.AES
            Case Algorithm.TripleDES
                Return KeySize.TripleDES
            Case Algorithm.RC2
                Return KeySize.RC2
            Case Algorithm.DES
                Return KeySize.DES
            Case Else
                ' Set the cryptography exception property.
                Me._cryptoException = New CryptographicException(e_invalidKey)
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Validate Asymmetric Keys
    ''' </summary>
    Public Sub ValidateRSAKeys()
    End Sub
#End Region
End Class
#Region "Duplex Kind Selection Export"
<LicenseProviderAttribute(GetType(ComponentLicenseProvider))> _
Public Class DuplexKindSelectionConverter
    Inherits StringConverter
    ''' <summary>
    ''' Validates the license of this type.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DuplexKindSelectionConverter))
    End Sub
    ''' <summary>
    ''' Returns whether this object supports a standard set of values that can be picked from a list, using the specified context.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <returns>true if GetStandardValues should be called to find a common set of values the object supports; otherwise, false.</returns>
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns whether the collection of standard values returned from GetStandardValues is an exclusive list of possible values, using the specified context.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <returns>false if other values are possible in addition to the standard values; true if the standard values are an exclusive list.</returns>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns a collection of standard values from the default context for the data type this type converter is designed for.
    ''' </summary>
    ''' <param name="context">An ITypeDescriptorContext that provides a format context.</param>
    ''' <returns>A StandardValuesCollection containing a standard set of valid values, or a null reference (Nothing in Visual Basic) if the data type does not support a standard set of values.</returns>
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return Nothing
    End Function
End Class
#End Region
