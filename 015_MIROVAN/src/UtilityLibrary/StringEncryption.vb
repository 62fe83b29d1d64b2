#Region " Imports "

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

#End Region

Namespace UtilityLibrary

    ''' <summary>
    ''' String Encryption Class.
    ''' </summary>
    Public Class StringEncryption

#Region " Public Methods "

        ''' <summary>
        ''' AES Encrypts the String.
        ''' </summary>
        ''' <param name="Text"> The Input String to Encrypt. </param>
        ''' <param name="Password"> The Password to Encrypt the String. </param>
        ''' <returns> The Encrypted String. </returns>
        ''' <remarks>
        ''' AES 256 bit encryption.
        ''' </remarks>
        Public Shared Function AES_Encrypt(ByVal Text As String, _
                                           ByVal Password As String) As String

            Return Aes256Base64Encrypter.Encrypt(Text, Password)

        End Function

        ''' <summary>
        ''' AES Decrypts the String.
        ''' </summary>
        ''' <param name="Text"> The Input String to Decrypt. </param>
        ''' <param name="Password"> The password to Decrypt the String. </param>
        ''' <returns> The Decrypted String. </returns>
        ''' <remarks>
        ''' AES 256 bit decryption.
        ''' </remarks>
        Public Shared Function AES_Decrypt(ByVal Text As String, _
                                           ByVal Password As String) As String

            Return Aes256Base64Encrypter.Decrypt(Text, Password)

        End Function

#End Region

#Region " AES 256Base64 Encrypter Class "

        ''' <summary>
        ''' Represents a simple RijndaelManaged AES 256 
        ''' String Encrypter displaying the string as a Base64 Encoded String.
        ''' </summary>
        Public Class Aes256Base64Encrypter

#Region " Public Methods "

            ' Creates RijndaelManaged Object.
            ' Tip: Change the passPhrase value to your own and keep it 
            ' somewhere safe so you can still decrypt values if you change the
            ' passPhrase. Make sure the initVector value is exactly 16 chars.
            Private Shared Function CreateRM(ByVal NullObject As Object) _
            As RijndaelManaged
                Return New RijndaelManaged() With {.KeySize = 256, _
                                               .BlockSize = 128, _
                                               .Padding = PaddingMode.PKCS7, _
                                               .Mode = CipherMode.CBC, _
                                               .Key = New Rfc2898DeriveBytes("PassPhrase Goes Here", _
                                                        Encoding.ASCII.GetBytes("Salt Goes Here")).GetBytes(32), _
                                               .IV = Encoding.ASCII.GetBytes("IV Goes Here0000")}
            End Function

            ''' <summary>
            ''' AES Decrypts the String.
            ''' </summary>
            ''' <param name="Text"> The Input String to Decrypt. </param>
            ''' <param name="Password"> The Password to Decrypt the String. </param>
            ''' <returns> The Decrypted String. </returns>
            Public Shared Function Decrypt(ByVal Text As String, ByVal Password As String) As String

                If Text = Nothing Then
                    Return Nothing
                End If

                Dim encryptedBytes As Byte() = Convert.FromBase64String(Text)

                Dim clearText As String = Nothing

                Using rm As RijndaelManaged = CreateRM(Nothing), _
                      ms As New MemoryStream(encryptedBytes), _
                      cs As New CryptoStream(ms, rm.CreateDecryptor(), CryptoStreamMode.Read)

                    Dim sr As StreamReader = New StreamReader(cs, Encoding.Unicode)
                    clearText = sr.ReadToEnd()

                End Using

                Return clearText

            End Function

            ''' <summary>
            ''' AES Encrypts the String.
            ''' </summary>
            ''' <param name="Text"> The Input String to Encrypt. </param>
            ''' <param name="Password"> The Password to Encrypt the String </param>
            ''' <returns> The Encrypted String. </returns>
            Public Shared Function Encrypt(ByVal Text As String, ByVal Password As String) As String

                If Text = Nothing Then
                    Return Nothing
                End If

                Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(Text)

                Dim encryptedBytes As Byte()

                Using rm As RijndaelManaged = CreateRM(Nothing), _
                      ms As New MemoryStream(), _
                      cs As New CryptoStream(ms, rm.CreateEncryptor, CryptoStreamMode.Write)

                    cs.Write(clearBytes, 0, clearBytes.Length)
                    cs.Close()

                    encryptedBytes = ms.ToArray

                End Using

                Return Convert.ToBase64String(encryptedBytes)

            End Function

#End Region

        End Class

#End Region

    End Class

End Namespace
