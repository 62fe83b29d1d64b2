#Region "Cryptography class"
Imports Microsoft.VisualBasic

Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' A utility class to handle creating and controlling cryptographic operations.
''' </summary>
''' <completed>1/15/2010 9:13:46 PM</completed>
''' <edited>1/15/2010 9:13:46 PM</edited>
''' <version>4.0.0.0</version>
<Serializable()> _
Public Class Cryptography

#Region "private stuff"
    Private m_Data() As Byte

    Private Const KEY_DEFAULT As String = "public.key" 'Not currently used
    Private Const KEY_PRIVATE As String = "private.key" 'Not currently used
    Private Const KEY_MINIMUM As Integer = 58 'Not currently used - Maximum of the Smallest Key of the Smallest Algorithm DES minus 6 characters

    ''' <summary>
    ''' The default maximum key length is 128.
    ''' </summary>
    Private Const KEY_MAXIMUM As Integer = 128

    ''' <summary>
    ''' A string indicating that an error has occurred because CryptographyKey is not set in the component.
    ''' </summary>
    Private Const ERR_NOKEY As String = "No encryption key was provided"

    ''' <summary>
    ''' A string indicating that an error has occurred because CryptographyAlgorithm is not set in the component.
    ''' </summary>
    Private Const ERR_NOALGORITHM As String = "No algorithm was specified"

    ''' <summary>
    ''' A string indicating that an error has occurred because one of the method parameters is null.
    ''' </summary>
    Private Const ERR_NULL_PARM As String = "No content was provided"

    ''' <summary>
    ''' A string indicating that an error has occurred because an invalid provider was chosen for the method.
    ''' </summary>
    Private Const ERR_INVALID_PROVIDER As String = "An invalid cryptographic provider was specified for this method"

    ''' <summary>
    ''' A string indicating that an error has occurred because the chosen file does not exist
    ''' </summary>
    Const ERR_FILE_NOT_FOUND As String = "The specified file does not exist"

    ''' <summary>
    ''' A string indicating that an error has occurred because the name of the file is not valid
    ''' </summary>
    Const ERR_FILE_INVALID_PATH As String = "The specified filename is invalid"

    ''' <summary>
    ''' A string indicating that an error has occurred because a file could not be created or read.
    ''' </summary>
    Const ERR_CANNOT_CREATE_FILE As String = "Could not create file"
    Const ERR_CANNOT_READ_FILE As String = "Could not read file"

    ' Local variables to hold property settings
    Private m_Key() As Byte
    Private m_KeyPassword As String
    Private m_Salt() As Byte
    Private m_Algorithm As Algorithm
    Private m_Exception As CryptographicException
    Private m_Encoding As EncodingType

#End Region

#Region "Constructors"
    ''' <summary>
    ''' The default constructor for the class.
    ''' </summary>
    ''' <remarks>An AES256 crytography algorithm is chosen, and HEX encoding is set.</remarks>
    Public Sub New()
        MyClass.New(Cryptography.Algorithm.AES256, Cryptography.EncodingType.HEX)
    End Sub
    ''' <summary>
    ''' A constructor for the class. 
    ''' </summary>
    ''' <param name="algorithm">The algorithm to use for encryption.  Takes a value from the ALGORITHM enumeration.</param>
    ''' <remarks>HEX encoding is used by default if not specified in the constructor.</remarks>
    Public Sub New(ByVal algorithm As Cryptography.Algorithm)
        MyClass.New(algorithm, Cryptography.EncodingType.HEX)
    End Sub

    ''' <summary>
    ''' An overloaded constructor for the class
    ''' </summary>
    ''' <param name="algorithm">The algorithm to use for encryption.  Takes a value from the ALGORITHM enumeration.</param>
    ''' <param name="encoding">The format to return the encrypted string.  Takes a value from the ENCODING enumeration.  (Hex or Base64)</param>
    Public Sub New(ByVal algorithm As Cryptography.Algorithm, ByVal encoding As Cryptography.EncodingType)
        Me.EncryptionAlgorithm = algorithm
        Me.Encoding = encoding
    End Sub
#End Region

#Region "public properties"
    ''' <summary>
    ''' Gets or sets a Byte Array base on the Hex String KEY.
    ''' </summary>
    ''' <value>A string representing the key.</value>
    ''' <returns>The string which is currently being used as the Key.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Key")> _
    <System.ComponentModel.Description("The Key that is used to encrypt and decrypt data.")> _
    Public Property Key() As Byte()
        Get
            Return Me.m_Key
        End Get
        Set(ByVal value As Byte())
            Me.m_Key = value
            Me.m_KeyPassword = String.Empty
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a Byte Array Key based on the Password String KEY_PASSWORD.
    ''' </summary>
    ''' <value>A string representing the key password.</value>
    ''' <returns>The string which is currently being used as the Key password.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Password")> _
    <System.ComponentModel.Description("The Password used for Password based Key Generation using Salt that is used to encrypt and decrypt data.")> _
    Public Property Password() As String
        Get
            Return Me.m_KeyPassword
        End Get
        Set(ByVal value As String)
            Me.m_KeyPassword = value
            ' The same password (and Salt, when one is set) gives the same key, so what one instance
            ' encrypts another decrypts; without a Salt it is taken from the password's hash.
            Me.m_Key = New Rfc2898DeriveBytes(value, If(Me.m_Salt, New SHA512Managed().ComputeHash(Me.StringToBytes(value)))).GetBytes(Me.GetKeySize() \ 8)
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a Byte Array Salt based on the Password String KEY_PASSWORD.
    ''' </summary>
    ''' <value>A string representing the key password.</value>
    ''' <returns>The string which is currently being used as the Key password.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Salt")> _
    <System.ComponentModel.Description("The Salt that is used to Hash the Encryption Password.")> _
    Public Property Salt() As Byte()
        Get
            Return Me.m_Salt
        End Get
        Set(ByVal value As Byte())
            Me.m_Salt = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Algorithm enumeration to be used to Encrypt or Decrypt data
    ''' </summary>
    ''' <value>A value indicating the algorithm to use.</value>
    ''' <returns>The value indicating the algorithm currently in use.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Algorithm")> _
    <System.ComponentModel.Description("The algorithm that will be used for encryption and decryption.")> _
    Public Property EncryptionAlgorithm() As Algorithm
        Get
            Return Me.m_Algorithm
        End Get
        Set(ByVal value As Algorithm)
            Me.m_Algorithm = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the EncodingType enumeration that indicates the format to be used as
    ''' output from the encryption routines as well as the input expected when decrypting.
    ''' </summary>
    ''' <value>A value from the EncodingType enumeration representing the format for the key.</value>
    ''' <returns>The value from the EncodingType enumeration representing the format currently in use.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Encoding")> _
    <System.ComponentModel.Description("The format in which content is returned after encryption, or provided for decryption.")> _
    Public Property Encoding() As Cryptography.EncodingType
        Get
            Return Me.m_Encoding
        End Get
        Set(ByVal Value As Cryptography.EncodingType)
            Me.m_Encoding = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the Exception that occurs during a Cryption Operation.
    ''' </summary>
    ''' <value>An Exception, if thrown</value>
    ''' <returns>The Exception, if thrown.</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Exception")> _
    <System.ComponentModel.Description("If an encryption or decryption call returns false, then this will contain the exception.")> _
    Public ReadOnly Property CryptoException() As System.Security.Cryptography.CryptographicException
        Get
            Return m_Exception
        End Get
    End Property

    ''' <summary>
    ''' Gets whether or not the Algorithm is a cryptic Hash
    ''' </summary>
    ''' <value>If the Algorithm is a cryptic Hash</value>
    ''' <returns>Whether of not the Algorithm is a cryptic Hash</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("Cryptography")> _
    <System.ComponentModel.DisplayName("Hash Algorithm")> _
    <System.ComponentModel.Description("Determines whether the currently specified algorithm is a hash.")> _
    Public ReadOnly Property IsHashAlgorithm() As Boolean
        Get
            Return EncryptionAlgorithm = Algorithm.MD5 OrElse
                    EncryptionAlgorithm = Algorithm.SHA1 OrElse
                    EncryptionAlgorithm = Algorithm.SHA256 OrElse
                    EncryptionAlgorithm = Algorithm.SHA384 OrElse
                    EncryptionAlgorithm = Algorithm.SHA512
        End Get
    End Property

#End Region

#Region "public methods"
    ''' <summary>
    ''' Encrypts a string based on the passed encoding and key.
    ''' </summary>
    ''' <param name="content">The string to encrypt.</param>
    ''' <returns>An encrypted byte array.</returns>
    ''' <remarks></remarks>
    Public Function Encrypt(ByVal content As Byte()) As Byte()
        Me.ValidateRSAKeys()
        Dim x As SymmetricAlgorithm
        Dim ret As Byte()
        Dim bytKey As Byte()

        If Me.Key Is Nothing Then
            Throw New CryptographicException(ERR_NOKEY)
        ElseIf content Is Nothing OrElse content.Length = 0 Then
            Throw New CryptographicException(ERR_NULL_PARM)
        ElseIf Me.m_Algorithm = Algorithm.MD5 OrElse
                    Me.m_Algorithm = Algorithm.SHA1 OrElse
                    Me.m_Algorithm = Algorithm.SHA256 OrElse
                    Me.m_Algorithm = Algorithm.SHA384 OrElse
                    Me.m_Algorithm = Algorithm.SHA512 Then

            Throw New CryptographicException(ERR_INVALID_PROVIDER)
        End If

        Try
            Select Case Me.m_Algorithm
                Case Algorithm.AES
                    x = New AesCryptoServiceProvider
                    bytKey = Me.GetKey()
                Case Algorithm.AES256
                    x = New AesCryptoServiceProvider
                    bytKey = Me.GetKey()
                Case Algorithm.DES
                    x = New DESCryptoServiceProvider
                    bytKey = Me.Key
                Case Algorithm.RC2
                    x = New RC2CryptoServiceProvider
                    bytKey = Me.Key
                Case Algorithm.TripleDES
                    x = New TripleDESCryptoServiceProvider
                    bytKey = Me.Key
            End Select

            ret = Me.EncodeContent(Me.EncryptContent(x, content))
            'Encrypt the content
        Catch ex As CryptographicException
            m_Exception = ex
        Finally
            If x IsNot Nothing Then
                x.Clear()
            End If
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Decrypts a string based on the passed encoding and key.
    ''' </summary>
    ''' <param name="content">The string to decrypt.</param>
    ''' <returns>A decrypted byte array.</returns>
    ''' <remarks></remarks>
    Public Function Decrypt(ByVal content As Byte()) As Byte()
        Me.ValidateRSAKeys()
        Dim x As SymmetricAlgorithm
        Dim ret As Byte()
        Dim bytKey As Byte()

        If Me.Key Is Nothing Then
            Throw New CryptographicException(ERR_NOKEY)
        ElseIf content Is Nothing OrElse content.Length = 0 Then
            Throw New CryptographicException(ERR_NULL_PARM)
        ElseIf Me.m_Algorithm = Algorithm.MD5 OrElse
                    Me.m_Algorithm = Algorithm.SHA1 OrElse
                    Me.m_Algorithm = Algorithm.SHA256 OrElse
                    Me.m_Algorithm = Algorithm.SHA384 OrElse
                    Me.m_Algorithm = Algorithm.SHA512 Then

            Throw New CryptographicException(ERR_INVALID_PROVIDER)
        End If

        Try
            ' Create the appropriate cryptographic service provider
            Select Case Me.m_Algorithm
                Case Algorithm.AES
                    x = New AesCryptoServiceProvider
                    bytKey = Me.GetKey()
                Case Algorithm.AES256
                    x = New AesCryptoServiceProvider
                    bytKey = Me.GetKey()
                Case Algorithm.DES
                    x = New DESCryptoServiceProvider
                    bytKey = Me.Key
                Case Algorithm.RC2
                    x = New RC2CryptoServiceProvider
                    bytKey = Me.Key
                Case Algorithm.TripleDES
                    x = New TripleDESCryptoServiceProvider
                    bytKey = Me.Key
            End Select

            ret = Me.DecryptContent(x, Me.BytesToString(content))    'Decrypt the content
        Catch ex As CryptographicException
            m_Exception = ex
        Finally
            If x IsNot Nothing Then
                x.Clear()
            End If
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Encrypts a string based on the passed encoding and key.
    ''' </summary>
    ''' <param name="content">The string to encrypt.</param>
    ''' <returns>An encrypted string.</returns>
    ''' <remarks></remarks>
    Public Function EncryptString(ByVal content As String) As String
        Me.ValidateRSAKeys()

        If Me.Key Is Nothing Then
            Throw New CryptographicException(ERR_NOKEY)
        ElseIf content Is Nothing OrElse content.Length = 0 Then
            Throw New CryptographicException(ERR_NULL_PARM)
        ElseIf EncryptionAlgorithm = Algorithm.MD5 OrElse
                    EncryptionAlgorithm = Algorithm.SHA1 OrElse
                    EncryptionAlgorithm = Algorithm.SHA256 OrElse
                    EncryptionAlgorithm = Algorithm.SHA384 OrElse
                    EncryptionAlgorithm = Algorithm.SHA512 Then

            Throw New CryptographicException(ERR_INVALID_PROVIDER)
        End If

        Return Me.BytesToString(Me.Encrypt(Me.StringToBytes(content)))
    End Function

    ''' <summary>
    ''' Decrypts a string based on the passed encoding and key.
    ''' </summary>
    ''' <param name="content">The string to decrypt.</param>
    ''' <returns>A decrypted string.</returns>
    ''' <remarks></remarks>
    Public Function DecryptString(ByVal content As String) As String
        Me.ValidateRSAKeys()

        If Me.Key Is Nothing Then
            Throw New CryptographicException(ERR_NOKEY)
        ElseIf content Is Nothing OrElse content.Length = 0 Then
            Throw New CryptographicException(ERR_NULL_PARM)
        ElseIf EncryptionAlgorithm = Algorithm.MD5 OrElse
                    EncryptionAlgorithm = Algorithm.SHA1 OrElse
                    EncryptionAlgorithm = Algorithm.SHA256 OrElse
                    EncryptionAlgorithm = Algorithm.SHA384 OrElse
                    EncryptionAlgorithm = Algorithm.SHA512 Then

            Throw New CryptographicException(ERR_INVALID_PROVIDER)
        End If

        Return Me.BytesToString(Me.Decrypt(Me.StringToBytes(content)))
    End Function

    ''' <summary>
    ''' Encrypts a given file using a given Key and writes the encrypted content to a given file.
    ''' </summary>
    ''' <param name="sourceFilename">The full path of the file to be encrypted.</param>
    ''' <param name="destinationFilename">The full path where the encrypted content is to be written.</param>
    ''' <returns>A boolean value indicating success or failure, with an Exception or other check needed to identify.</returns>
    ''' <remarks></remarks>
    Public Function EncryptFile(ByVal sourceFilename As String, ByVal destinationFilename As String) As Boolean
        Me.ValidateRSAKeys()

        If IO.File.Exists(sourceFilename) = False Then
            Throw New FileNotFoundException(ERR_FILE_NOT_FOUND)
        ElseIf sourceFilename.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 OrElse
                    destinationFilename.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 Then
            Throw New InvalidDataException(ERR_FILE_INVALID_PATH)
        End If

        Try
            Return Me.EncryptStringToFile(ReadText(IO.File.ReadAllText(sourceFilename)), destinationFilename)
        Catch EX As CryptographicException
            Throw
        Catch ex As System.Security.SecurityException
            Throw
        Catch ex As Exception
            Throw New IOException(ERR_CANNOT_READ_FILE, ex)
        End Try
    End Function

    ''' <summary>
    ''' Encrypts content using a given Key and writes the encrypted content to a given file.
    ''' </summary>
    ''' <param name="content">The content to be encrypted.</param>
    ''' <param name="destinationFilename">The full path where the encrypted content is to be written.</param>
    ''' <returns>A boolean value indicating success or failure, 
    '''     with an Exception or other check needed to identify.</returns>
    ''' <remarks></remarks>
    Public Function EncryptStringToFile(ByVal content As String, ByVal destinationFilename As String) As Boolean
        Me.ValidateRSAKeys()

        If destinationFilename.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 Then
            Throw New InvalidDataException(ERR_FILE_INVALID_PATH)
        End If

        Try
            IO.File.WriteAllBytes(destinationFilename, Me.Utf8ToUnicode(Me.Encrypt(Me.StringToBytes(content))))
        Catch ex As Exception
            Throw New IOException(ERR_CANNOT_CREATE_FILE, ex)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Decrypts a given file using a given Key and writes the decrypted content to a given file.
    ''' </summary>
    ''' <param name="sourceFilename">The full path of the file to be decrypted.</param>
    ''' <param name="destinationFilename">The full path where the decrypted content is to be written.</param>
    ''' <returns>A boolean value indicating success or failure, 
    '''     with an Exception or other check needed to identify.</returns>
    ''' <remarks></remarks>
    Public Function DecryptFile(ByVal sourceFilename As String, ByVal destinationFilename As String) As Boolean
        Me.ValidateRSAKeys()

        If IO.File.Exists(sourceFilename) = False Then
            Throw New FileNotFoundException(ERR_FILE_NOT_FOUND)
        ElseIf sourceFilename.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 OrElse
                     destinationFilename.IndexOfAny(System.IO.Path.GetInvalidPathChars) > -1 Then
            Throw New InvalidDataException(ERR_FILE_INVALID_PATH)
        End If

        Try
            IO.File.WriteAllText(destinationFilename, Me.BytesToString(Me.Decrypt(Me.ReadContent(IO.File.ReadAllBytes(sourceFilename)))))
        Catch ex As Exception
            Throw New IOException(ERR_CANNOT_CREATE_FILE, ex)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Hashes a given source string.
    ''' </summary>
    ''' <param name="source">The string to be hashed.</param>
    ''' <returns>The resultant hashed string.</returns>
    ''' <remarks></remarks>
    Public Function GenerateHash(ByVal source As String) As String
        Dim x As HashAlgorithm
        Dim ret As String

        Me.ValidateRSAKeys()

        If source Is Nothing OrElse source.Length = 0 Then
            Throw New CryptographicException(ERR_NULL_PARM)
        ElseIf Not IsHashAlgorithm Then
            Throw New CryptographicException(ERR_INVALID_PROVIDER)
        End If

        Try
            Select Case Me.m_Algorithm
                Case Algorithm.MD5
                    x = New MD5CryptoServiceProvider
                Case Algorithm.SHA1
                    x = New SHA1CryptoServiceProvider
                Case Algorithm.SHA256
                    x = New SHA256Managed
                Case Algorithm.SHA384
                    x = New SHA384Managed
                Case Algorithm.SHA512
                    x = New SHA512Managed
            End Select

            ret = BytesToString(Me.EncodeContent(x.ComputeHash(Me.StringToBytes(source))))      'Hash the source
        Catch ex As CryptographicException
            m_Exception = ex
        Finally
            If x IsNot Nothing Then
                x.Clear()
            End If
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Clears the exception, key, password, salt and algorithm.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        Me.m_Exception = Nothing
        m_Key = Nothing
        m_KeyPassword = Nothing
        m_Salt = Nothing
        m_Algorithm = Nothing
    End Sub
#End Region

#Region "private methods"
    ''' <summary>
    ''' Converts a byte array to the bytes of its hexadecimal text representation.
    ''' </summary>
    ''' <param name="content">The bytes to convert to a hexadecimal value string.</param>
    ''' <returns>The bytes of the hexadecimal value string of the source.</returns>
    ''' <remarks></remarks>
    Private Function ToHexBytes(ByVal content As Byte()) As Byte()
        Dim sb As System.Text.StringBuilder
        Dim byt As Byte

        sb = New System.Text.StringBuilder

        For Each byt In content
            sb.AppendFormat("{0} ", byt.ToString("x2"))
        Next

        Return StringToBytes(sb.ToString)
    End Function

    ''' <summary>
    ''' Converts given bytes to the current encoding (the Unicode bytes of their Base64 or hex text)
    ''' </summary>
    ''' <param name="content">The content to convert</param>
    ''' <returns>A byte array, converted to the current encoding</returns>
    ''' <remarks></remarks>
    Private Function EncodeContent(ByVal content As Byte()) As Byte()
        Dim buff As Byte() = Nothing

        Select Case Me.m_Encoding
            Case EncodingType.BASE_64
                buff = Me.StringToBytes(System.Convert.ToBase64String(content))
            Case EncodingType.HEX
                buff = Me.ToHexBytes(content)
        End Select

        Return buff
    End Function

    ''' <summary>
    ''' Converts UTF-8 bytes to Unicode bytes.
    ''' </summary>
    ''' <param name="content">The UTF-8 bytes.</param>
    ''' <returns>StringToBytes(System.Text.Encoding.UTF8.GetString(content))</returns>
    ''' <remarks></remarks>
    Private Function Utf8ToUnicode(ByVal content As Byte()) As Byte()
        Return Me.StringToBytes(System.Text.Encoding.UTF8.GetString(content))
    End Function

    ''' <summary>
    ''' Converts a given string from the current encoding
    ''' </summary>
    ''' <param name="content">The content to convert</param>
    ''' <returns>A byte array, converted from the current encoding</returns>
    ''' <remarks></remarks>
    Private Function DecodeContent(ByVal content As String) As Byte()
        Dim buff As Byte() = Nothing

        Select Case Me.m_Encoding
            Case EncodingType.BASE_64
                buff = System.Convert.FromBase64String(content)
            Case EncodingType.HEX
                buff = content.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(h) System.Convert.ToByte(h, 16)).ToArray()
        End Select

        Return buff
    End Function

    ''' <summary>
    ''' Hashes using a given Hash Algorithm and Password and returns the encrypted version of the password.
    ''' </summary>
    ''' <param name="provider">The Hash Algorithm</param>
    ''' <param name="password">The Password to encrypt</param>
    ''' <returns>The encrypted version of the password</returns>
    ''' <remarks></remarks>
    Private Function HashPassword(ByVal provider As System.Security.Cryptography.HashAlgorithm, ByVal password As String) As Byte()
        Return provider.ComputeHash(StringToHexBytes(password))
    End Function

    ''' <summary>
    ''' Encrypt a string based on a given Key and Algorithm.
    ''' </summary>
    ''' <param name="provider">The Algorithm to be used.</param>
    ''' <param name="content">The Content to be encrypted.</param>
    ''' <returns>An Encrypted Byte Array.</returns>
    ''' <remarks></remarks>
    Private Function EncryptContent(ByVal provider As System.Security.Cryptography.SymmetricAlgorithm, ByVal content As Byte()) As Byte()
        Dim ret As Byte()
        Dim bytKey As Byte()

        provider.Mode = CipherMode.CBC
        provider.Padding = PaddingMode.PKCS7
        bytKey = (Me.Key)

        'Encrypt the content
        With provider.CreateEncryptor(bytKey, bytKey.Take(provider.BlockSize \ 8).ToArray())
            ret = .TransformFinalBlock(content, 0, content.Length)
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Decrypts a string based on a given Key and Algorithm.
    ''' </summary>
    ''' <param name="provider">The Algorithm to be used.</param>
    ''' <param name="content">The Content to be decrypted.</param>
    ''' <returns>A Decrypted Byte Array.</returns>
    ''' <remarks></remarks>
    Private Function DecryptContent(ByVal provider As System.Security.Cryptography.SymmetricAlgorithm, ByVal content As String) As Byte()
        Dim ret As Byte()
        Dim bytCT As Byte()
        Dim bytKey As Byte()

        bytCT = DecodeContent(content)
        provider.Mode = CipherMode.CBC
        provider.Padding = PaddingMode.PKCS7
        bytKey = (Me.Key)

        'Decrypt the content
        With provider.CreateDecryptor(bytKey, bytKey.Take(provider.BlockSize \ 8).ToArray())
            ret = .TransformFinalBlock(bytCT, 0, bytCT.Length)
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Returns the content read from a file.
    ''' </summary>
    ''' <param name="content">The content read from a file.</param>
    ''' <returns>content</returns>
    ''' <remarks></remarks>
    Private Function ReadContent(ByVal content As Byte()) As Byte()
        Return content
    End Function

    ''' <summary>
    ''' Converts a given string to its Unicode byte representation.
    ''' </summary>
    ''' <param name="content">The String</param>
    ''' <returns>The Byte Array respresentation of the String.</returns>
    ''' <remarks></remarks>
    Private Function StringToBytes(ByVal content As String) As Byte()
        Return System.Text.Encoding.Unicode.GetBytes(content)
    End Function

    ''' <summary>
    ''' Converts a Unicode byte array to a string.
    ''' </summary>
    ''' <param name="content">The Byte Array to be constructed into a String.</param>
    ''' <returns>String.</returns>
    ''' <remarks></remarks>
    Private Function BytesToString(ByVal content As Byte()) As String
        Return System.Text.UnicodeEncoding.Unicode.GetString(content)
    End Function

    ''' <summary>
    ''' Text is not displayed as a string, but as a Hex String
    ''' </summary>
    ''' <param name="content">The encryption Key.</param>
    ''' <returns>StringBuilder aggregation of the key.</returns>
    ''' <remarks></remarks>
    Private Function StringToHexBytes(ByVal content As String) As Byte()
        Dim sb As System.Text.StringBuilder
        Dim hex As String
        Dim temp As String
        Dim bytVal As Byte
        Dim intPosition As Integer

        sb = New System.Text.StringBuilder
        intPosition = 0
        hex = String.Empty
        temp = content
        Do Until temp.Length = 0
            For Each intPosition In System.Text.Encoding.Unicode.GetBytes(temp)
                If intPosition < 255 Then
                    bytVal = CType(intPosition, Byte)
                    hex = bytVal.ToString("x2")
                    temp = temp.Replace(System.Text.Encoding.Unicode.GetString(New Byte() {bytVal}), String.Empty)
                Else
                    hex = "00"
                End If
                sb.Append(hex & " ")
            Next
            temp = String.Empty
        Loop

        Return ToHexBytes(System.Text.Encoding.Unicode.GetBytes(sb.ToString()))
    End Function

    Private Sub WriteContent(ByVal content As Byte())
    End Sub
#End Region

#Region "Legacy Methods"
    ''' <summary>
    ''' Randomly generates a cryptographic salt.
    ''' </summary>
    ''' <returns>A byte array.</returns>
    ''' <remarks></remarks>
    Public Function GenerateSalt(ByVal size As Integer) As Byte()
        Return DeriveKey(32, size)
    End Function

    ''' <summary>
    ''' Gets the current key.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetKey() As Byte()
        Return Me.Key
    End Function

    ''' <summary>
    ''' Gets a key based on a given Password and Size.
    ''' </summary>
    ''' <param name="Password">The Key Password.</param>
    ''' <param name="Size">The Size of the random salt.</param>
    ''' <remarks></remarks>
    Public Function DeriveKey(ByVal Password As String, ByVal Size As Integer) As Byte()
        Dim kg As Rfc2898DeriveBytes

        kg = New Rfc2898DeriveBytes(Password, Size)

        Return kg.GetBytes(Me.GetKeySize() \ 8)
    End Function

    ''' <summary>
    ''' Generates a salt sized for the current algorithm.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetSalt() As Byte()
        Return Me.GenerateSalt(Me.GetKeySize)
    End Function

    ''' <summary>
    ''' Gets the key size (in bits) for the current algorithm.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetKeySize() As Integer
        Dim RetVal As Integer

        Select Case Me.m_Algorithm
            Case Algorithm.AES
                RetVal = KeySize.AES
            Case Algorithm.AES256
                RetVal = KeySize.AES_256
            Case Algorithm.DES
                RetVal = KeySize.DES
            Case Algorithm.RC2
                RetVal = KeySize.RC2
            Case Algorithm.TripleDES
                RetVal = KeySize.TripleDES
            Case Else
                RetVal = KeySize.RSA
        End Select

        Return RetVal
    End Function

    ''' <summary>
    ''' Validates RSA Keys.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValidateRSAKeys()
        Select Case Me.m_Algorithm
            Case Algorithm.AES, Algorithm.AES256,
                        Algorithm.DES, Algorithm.RC2,
                        Algorithm.TripleDES
                If Me.Key Is Nothing Then GetKey()
            Case Algorithm.SHA1, Algorithm.SHA256,
                        Algorithm.SHA384, Algorithm.SHA512,
                        Algorithm.MD5
                ' no key needed
            Case Else
                ' if the key is null fill it
                ' with random bytes
                If Me.Key Is Nothing Then
                    Me.Key = Me.DeriveKey(20, Me.GetKeySize)
                End If

                ' if the salt is null fill it
                ' with random bytes
                If Me.Salt Is Nothing Then
                    Me.Salt = Me.GenerateSalt(4096)
                End If
        End Select
    End Sub

    Private Function ReadText(ByVal content As String) As String
        Return content
    End Function
#End Region

#Region "Enumerations"
    ''' <summary>
    ''' An enumeration representing the possible formats for output of the encryption methods.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum EncodingType
        ''' <summary>
        ''' Indicates that output is formatted as a hex string.
        ''' </summary>
        HEX

        ''' <summary>
        ''' Indicates that output is formatted as a Base64 string.
        ''' </summary>
        BASE_64
    End Enum

    ''' <summary>
    ''' An enumeration representing the possible choices of cryptographic algorithms.
    ''' </summary>
    ''' <remarks>AES comes recommended as the most secure symmetric algorithm in .NET</remarks>
    Public Enum Algorithm
        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. SHA1 Hash instead.
        ''' </summary>
        SHA1

        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. SHA256 Hash instead.
        ''' </summary>
        SHA256

        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. SHA384 Hash instead.
        ''' </summary>
        SHA384

        ''' <summary>
        ''' Indicates that the AES algorithm should be chosen.
        ''' </summary>
        AES

        ''' <summary>
        ''' Indicates that the AES 256 bit algorithm should be chosen.
        ''' </summary>
        AES256

        ''' <summary>
        ''' Indicates that the Triple DES algorithm should be used.
        ''' </summary>
        TripleDES

        ''' <summary>
        ''' Indicates that an asymmetric algorithm should be used; this result in large cyphertexts.  Not recommended.
        ''' </summary>
        RSA
        ''' <summary>
        ''' Indicates that the RC2 algorithm should be used.
        ''' </summary>
        RC2
        ''' <summary>
        ''' Indicates that the DES algorithm should be used.
        ''' </summary>
        DES
        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. MD5 Hash instead.
        ''' </summary>
        MD5
        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. Cryptographic RNG Integer instead.
        ''' </summary>
        RNG

        ''' <summary>
        ''' Indicates that No symmetric algorithm is chosen. SHA512 Hash instead.
        ''' </summary>
        SHA512
    End Enum

    ''' <summary>
    ''' An enumeration which represents the size of key for a given algorithm (in bits)
    ''' </summary>
    ''' <remarks>Intended first for internal use, but potentially useful to the user.</remarks>
    Public Enum KeySize
        ''' <summary>
        ''' RC2 algorithm key length
        ''' </summary>
        ''' <remarks>This algorithm uses a variable length key</remarks>
        RC2 = 64

        ''' <summary>
        ''' DES algorithm key length
        ''' </summary>
        ''' <remarks></remarks>
        DES = 64

        ''' <summary>
        ''' Triple DES algorithm key length
        ''' </summary>
        TripleDES = 192

        ''' <summary>
        ''' AES algorithm key length
        ''' </summary>
        AES = 128

        ''' <summary>
        ''' AES (Strongest available in .NET) 256 algorithm key length
        ''' </summary>
        AES_256 = 256

        ''' <summary>
        ''' RSA algorithm key length (in bits)
        ''' </summary>
        RSA = 2048
    End Enum
#End Region

End Class
#End Region
