' Stand-in for Engineering.EasyEncryption.TripleDES, an outside encryption helper that no registry
' serves. Only the members that 008's DataConnectionBase calls: a cipher made from a key phrase,
' Encrypt and Decrypt of a string. The work is done by the framework's Triple DES: the key is the
' MD5 hash of the phrase, the text is UTF-8, the cipher text is Base64 with a fresh IV in front.
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.Engineering.EasyEncryption

    Public Class TripleDES

        Private ReadOnly _key As Byte()

        Public Sub New(ByVal key As String)
            Using md5 As MD5 = MD5.Create()
                _key = md5.ComputeHash(Encoding.UTF8.GetBytes(If(key, "")))
            End Using
        End Sub

        Public Function Encrypt(ByVal plainText As String) As String
            Using des As New TripleDESCryptoServiceProvider()
                des.Key = _key
                des.GenerateIV()
                Dim data As Byte() = Encoding.UTF8.GetBytes(If(plainText, ""))
                Dim cipher As Byte() = des.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
                Return Convert.ToBase64String(des.IV.Concat(cipher).ToArray())
            End Using
        End Function

        Public Function Decrypt(ByVal cipherText As String) As String
            Dim all As Byte() = Convert.FromBase64String(cipherText)
            Using des As New TripleDESCryptoServiceProvider()
                des.Key = _key
                des.IV = all.Take(8).ToArray()
                Dim plain As Byte() = des.CreateDecryptor().TransformFinalBlock(all, 8, all.Length - 8)
                Return Encoding.UTF8.GetString(plain)
            End Using
        End Function

    End Class

End Namespace
