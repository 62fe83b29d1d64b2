#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

#End Region

Namespace MIROVAN.UtilityLibrary
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class FileEncryption
#Region "Methods"

        ''' <summary>
        ''' Validates the component licence
        ''' </summary>
        ''' <remarks></remarks>
        Shared Sub New()
            Bootstrap.LicenseBootstrap.Initialize()
            LicenseManager.Validate(GetType(FileEncryption))
        End Sub

        ''' <summary>
        ''' Create a key used for data encryption
        ''' </summary>
        ''' <param name="strPassword"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function CreateKey(ByVal strPassword As String) As Byte()
            ' Convert strPassword to an array and store in chPassword
            Dim chPassword() As Char = strPassword.ToCharArray

            ' Use Salt (can be any charcters, at least eight bytes)
            Dim bSalt() As Byte = _
                System.Text.Encoding.ASCII.GetBytes(Len(strPassword).ToString.PadLeft(8, "0"c))

            ' Generate secure key
            Dim pdb As New Rfc2898DeriveBytes(chPassword, bSalt, 8)

            ' Generate secure key
            CreateKey = pdb.GetBytes(32)
        End Function

        ''' <summary>
        ''' Create an Initialization Vector(IV)
        ''' </summary>
        ''' <param name="strPassword"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function CreateIV(ByVal strPassword As String) As Byte()
            ' Convert strPassword to an array and store in chPassword
            Dim chPassword() As Char = strPassword.ToCharArray

            ' Use Salt (can be any charcters, at least eight bytes)
            Dim bSalt() As Byte = _
                System.Text.Encoding.ASCII.GetBytes(Len(strPassword).ToString.PadLeft(8, "0"c))

            ' Generate secure Initialization Vector
            Dim pdb As New Rfc2898DeriveBytes(chPassword, bSalt, 8)

            ' Return with Initialization Vector
            CreateIV = pdb.GetBytes(16)
        End Function

        Private Shared _algorithm As SymmetricAlgorithm
        Private Shared ReadOnly _algorithmLock As New Object()
        Public Enum CryptoAction
            ActionEncrypt = 1
            ActionDecrypt = 2
        End Enum

#End Region

#Region "String (Text) Encrypt/Decopt"

        ''' <summary>
        ''' Encrypt text using pass phrase as password to output file
        ''' </summary>
        ''' <param name="strText">expression containing text to encrypt</param>
        ''' <param name="strPassPhrase">pass phrase for key generation</param>
        ''' <param name="strOutput">output file for encrypted text</param>
        ''' <remarks></remarks>
        Overloads Shared Sub Encrypt(ByVal strText As String, _
                                     ByVal strPassPhrase As String, _
                                     ByVal strOutput As String)
            SyncLock FileEncryption._algorithmLock
                ' Algorithm instanciation
                If FileEncryption._algorithm Is Nothing Then
                    FileEncryption._algorithm = New AesManaged()
                End If

                ' Key and algorithm IV (Initialization Vector)
                FileEncryption._algorithm.Key = FileEncryption.CreateKey(strPassPhrase)
                FileEncryption._algorithm.IV = FileEncryption.CreateIV(strPassPhrase)

                ' Save encrypted file
                FileEncryption.EncryptOrDecryptFile(strText, strOutput, _
                              FileEncryption._algorithm.Key, _
                              FileEncryption._algorithm.IV, CryptoAction.ActionEncrypt)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Encrypt text using passphrase
        ''' </summary>
        ''' <param name="strText">expression containing text to encrypt</param>
        ''' <param name="strPassPhrase">pass phrase for key generation</param>
        ''' <returns>encrypted text</returns>
        ''' <remarks></remarks>
        Overloads Shared Function Encrypt(ByVal strText As String, _
                                          ByVal strPassPhrase As String) As String
            Dim strCipherText As String

            SyncLock FileEncryption._algorithmLock
                ' Algorithm instanciation
                If FileEncryption._algorithm Is Nothing Then
                    FileEncryption._algorithm = New AesManaged()
                End If

                ' Key and algorithm IV (Initialization Vector)
                FileEncryption._algorithm.Key = FileEncryption.CreateKey(strPassPhrase)
                FileEncryption._algorithm.IV = FileEncryption.CreateIV(strPassPhrase)

                ' Encrypted text
                strCipherText = FileEncryption.EncryptOrDecryptFile( _
                              strText, FileEncryption._algorithm.Key, _
                              FileEncryption._algorithm.IV, CryptoAction.ActionEncrypt)
            End SyncLock

            ' Displaying encrypted text as string
            Return strCipherText
        End Function

        ''' <summary>
        ''' Decrypt text using pass phrase as password to output file
        ''' </summary>
        ''' <param name="strText">expression containing text to decrypt</param>
        ''' <param name="strPassPhrase">pass phrase for key generation</param>
        ''' <param name="strOutput">output file for decrypted text</param>
        ''' <remarks></remarks>
        Overloads Shared Sub Decrypt(ByVal strText As String, _
                                     ByVal strPassPhrase As String, _
                                     ByVal strOutput As String)
            SyncLock FileEncryption._algorithmLock
                ' Algorithm instanciation
                If FileEncryption._algorithm Is Nothing Then
                    FileEncryption._algorithm = New AesManaged()
                End If

                ' Key and algorithm IV (Initialization Vector)
                FileEncryption._algorithm.Key = FileEncryption.CreateKey(strPassPhrase)
                FileEncryption._algorithm.IV = FileEncryption.CreateIV(strPassPhrase)

                ' Save decrypted file
                FileEncryption.EncryptOrDecryptFile(strText, strOutput, _
                              FileEncryption._algorithm.Key, _
                              FileEncryption._algorithm.IV, CryptoAction.ActionDecrypt)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Decrypt text using pass phrase as password
        ''' </summary>
        ''' <param name="strText">expression containing text to decrypt</param>
        ''' <param name="strPassPhrase">pass phrase for key generation</param>
        ''' <returns>decrypted text</returns>
        ''' <remarks></remarks>
        Overloads Shared Function Decrypt(ByVal strText As String, _
                                          ByVal strPassPhrase As String) As String
            Dim strPlainText As String

            SyncLock FileEncryption._algorithmLock
                ' Algorithm instanciation
                If FileEncryption._algorithm Is Nothing Then
                    FileEncryption._algorithm = New AesManaged()
                End If

                ' Key and algorithm IV (Initialization Vector)
                FileEncryption._algorithm.Key = FileEncryption.CreateKey(strPassPhrase)
                FileEncryption._algorithm.IV = FileEncryption.CreateIV(strPassPhrase)

                ' Decrypted text
                strPlainText = FileEncryption.EncryptOrDecryptFile( _
                              strText, FileEncryption._algorithm.Key, _
                              FileEncryption._algorithm.IV, CryptoAction.ActionDecrypt)
            End SyncLock

            ' Returns decrypted text
            Return strPlainText
        End Function

        ''' <summary>
        ''' Encrypt or decrypt text to a file using key and algorithm IV.
        ''' </summary>
        ''' <param name="strText">expression containing text to encrypt or decrypt</param>
        ''' <param name="strOutput">output file for the result</param>
        ''' <param name="strKey">key for encryption or decryption</param>
        ''' <param name="strIV">algorithm IV</param>
        ''' <param name="strAction">action to do (encryption (default) or decryption)</param>
        ''' <remarks></remarks>
        Overloads Shared Sub EncryptOrDecryptFile(ByVal strText As String, _
                                                  ByVal strOutput As String, _
                                                  ByVal strKey As Byte(), _
                                                  ByVal strIV As Byte(), _
                                                  ByVal strAction As CryptoAction)
            Dim fs As FileStream ' Stream receiving the processed data
            Dim cs As CryptoStream ' Stream containing processing result
            Dim inBuffer As Byte() ' Buffer containing data to process

            ' Data to process
            If (CryptoAction.ActionEncrypt = strAction) Then
                inBuffer = System.Text.Encoding.UTF8.GetBytes(strText)
            Else
                inBuffer = Convert.FromBase64String(strText)
            End If

            ' File opening which store data
            fs = New FileStream(strOutput, FileMode.Create, FileAccess.Write)
            Try

                ' Creation of the processing streams working on file stream
                ' according to required action

                If (CryptoAction.ActionEncrypt = strAction) Then
                    ' Encryption
                    cs = New CryptoStream(fs, _
                        FileEncryption._algorithm.CreateEncryptor(strKey, strIV), _
                        CryptoStreamMode.Write)
                Else

                    ' Decryption
                    cs = New CryptoStream(fs, _
                        FileEncryption._algorithm.CreateDecryptor(strKey, strIV), _
                        CryptoStreamMode.Write)

                End If

                ' Encrypted/decrypted data writing
                cs.Write(inBuffer, 0, inBuffer.Length)
                cs.FlushFinalBlock()

                ' Release
                cs.Close()
            Finally
                fs.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Encrypt or decrypt text using key and algorithm IV
        ''' </summary>
        ''' <param name="strText">expression containing text to encrypt or decrypt</param>
        ''' <param name="strKey">key for encryption or decryption</param>
        ''' <param name="strIV">algorithm IV</param>
        ''' <param name="strAction">action to do (encryption (default) or decryption)</param>
        ''' <returns>encrypted or decrypted text</returns>
        ''' <remarks></remarks>
        Overloads Shared Function EncryptOrDecryptFile(ByVal strText As String, _
                                                       ByVal strKey As Byte(), _
                                                       ByVal strIV As Byte(), _
                                                       ByVal strAction As CryptoAction) As String
            Dim ms As MemoryStream ' Stream containing data to process
            Dim cs As CryptoStream ' Stream containing processing result
            Dim inBuffer As Byte() ' Buffer containing Input file content
            Dim outBuffer As Byte() ' Buffer containing encrypted or decrypted file

            ' Data to process
            If (CryptoAction.ActionEncrypt = strAction) Then
                inBuffer = System.Text.Encoding.UTF8.GetBytes(strText)
            Else
                inBuffer = Convert.FromBase64String(strText)
            End If
            ' Creation of the processing streams
            ms = New MemoryStream()

            ' Creation of the processing streams working on file stream
            ' according to required action
            If (CryptoAction.ActionEncrypt = strAction) Then

                ' Encryption
                cs = New CryptoStream(ms, _
                FileEncryption._algorithm.CreateEncryptor(strKey, strIV), _
                CryptoStreamMode.Write)
            Else
                ' Decryption
                cs = New CryptoStream(ms, _
                FileEncryption._algorithm.CreateDecryptor(strKey, strIV), _
                CryptoStreamMode.Write)

            End If

            ' Encrypted/decrypted data writing
            cs.Write(inBuffer, 0, inBuffer.Length)
            cs.FlushFinalBlock()

            ' Release
            cs.Close()

            ' Read data
            outBuffer = ms.ToArray()

            ' Release
            ms.Close()

            ' Convert to encrypted or decrypted string
            If (CryptoAction.ActionEncrypt = strAction) Then
                Return Convert.ToBase64String(outBuffer)
            Else
                Return System.Text.Encoding.UTF8.GetString(outBuffer)
            End If
        End Function

#End Region

#Region "Compress/Expand Encrypted Files"

        ''' <summary>
        ''' Compresses encrypted data after encrypting the plaintext data
        ''' </summary>
        ''' <param name="strInput">Input file path</param>
        ''' <param name="strOutput">Output file path</param>
        ''' <param name="strPassword">Password for file access</param>
        ''' <remarks></remarks>
        Public Shared Sub DESEncryptFile(ByVal strInput As String, ByVal strOutput As String, ByVal strPassword As String)
            'Encrypt to compressed file
            If File.Exists(strOutput) = False Then
                FileOperations.Compress(FileEncryption.Encrypt(FileOperations.ReadAsciiFile(strInput), strPassword), strOutput)
            End If
        End Sub

        ''' <summary>
        ''' Decompresses encrypted data and then decrypts the plaintext data
        ''' </summary>
        ''' <param name="strInput">Input file path</param>
        ''' <param name="strOutput">Output file path</param>
        ''' <param name="strPassword">Password for file access</param>
        ''' <remarks></remarks>
        Public Shared Sub DESDecryptFile(ByVal strInput As String, ByVal strOutput As String, ByVal strPassword As String)
            'Decompress and decrypt file
            FileOperations.WriteAsciiFile(strOutput, FileEncryption.Decrypt(FileOperations.ReadCompressed(strInput), strPassword))
        End Sub

#End Region

    End Class

End Namespace
