Imports System
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.VisualBasic

Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class StringEncryption

	Public Shared Function AES_Encrypt(ByVal DATA As String, ByVal PWD As String) As String
		Return Aes256Base64Encrypter.Encrypt(DATA, PWD)
	End Function

	Public Shared Function AES_Decrypt(ByVal DATA As String, ByVal PWD As String) As String
		Return Aes256Base64Encrypter.Decrypt(DATA, PWD)
	End Function

	Shared Sub New()
		System.ComponentModel.LicenseManager.Validate(GetType(StringEncryption))
	End Sub

	''' <summary>
	''' Provides string encryption (AES) and decryption capabilities.
	''' </summary>	
	<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class Aes256Base64Encrypter

		Private Shared Function CreateRijndaelManagedCipher(ByVal password As Object) As RijndaelManaged
			Return New RijndaelManaged With {
					.KeySize = 256,
					.BlockSize = 128,
					.Key = New Rfc2898DeriveBytes(password, Encoding.UTF8.GetBytes("<SALT_PLACEHOLDER>")).GetBytes(32),
					.IV = New Byte(15) {1, 2, 3, 4, 5, 6, 7, 8, &H9, &HA, &HB, &HC, &HD, &HE, &HF, &H10}
				}
		End Function

		''' <summary>
		''' Decrypt a string usign an Rijndael algorithm. 
		''' </summary>
		Public Shared Function Decrypt(ByVal DATA As String, ByVal PWD As String) As String

			Try
				' Create decryptor
				Dim cipher As RijndaelManaged = CreateRijndaelManagedCipher(PWD)
				Dim d As ICryptoTransform = cipher.CreateDecryptor()

				' Decode string into bytes
				Dim bytes As Byte() = Convert.FromBase64String(DATA)

				' Decrypt the bytes to a string.
				Return Encoding.Unicode.GetString(d.TransformFinalBlock(bytes, 0, bytes.Length))

			Catch ex As Exception
				Return String.Empty
			End Try

			Return String.Empty

		End Function

		''' <summary>
		''' Encrypt a string usign an Rijndael algorithm. 
		''' </summary>	
		Public Shared Function Encrypt(ByVal DATA As String, ByVal PWD As String) As String

			Dim e As String = String.Empty
			Dim d As String = DATA
			Dim p As String = PWD

			Try
				' Create encryptor
				Dim cipher As RijndaelManaged = CreateRijndaelManagedCipher(p)
				Dim encryptor As ICryptoTransform = cipher.CreateEncryptor()

				' Encrypt string into bytes
				Dim bytes As Byte() = encryptor.TransformFinalBlock(Encoding.Unicode.GetBytes(d), 0, d.Length * 2)

				' Encode bytes to base 64 string and return
				Return Convert.ToBase64String(bytes)

			Catch ex As Exception
				Debug.WriteLine(ex.ToString())
			End Try

			Return String.Empty

		End Function

		Shared Sub New()
			System.ComponentModel.LicenseManager.Validate(GetType(Aes256Base64Encrypter))
		End Sub

	End Class


End Class


End Namespace
