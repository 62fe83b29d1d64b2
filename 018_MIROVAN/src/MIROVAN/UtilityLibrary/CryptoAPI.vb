' Declares the Windows CryptoAPI entry points in advapi32 and the numeric identifiers for MD5
' hashing and RC4 stream encryption, and wraps them in string-based Encrypt, Decrypt and
' GetCSPDetails calls. The shared constructor runs the license check once, before the type is
' first used. Encrypt, Decrypt, GetCSPDetails and LastError return Nothing, and TextLength returns
' 0, so no call currently reaches the native functions.
#Region " Project References "

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Cryptography

#End Region

Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' The shared constructor's LicenseManager.Validate call uses this attribute to find the
    ''' license provider to ask.
    ''' </summary>
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public NotInheritable Class CryptoAPI

#Region " DLL Constants "

        Private Const CryptoProvider As String = "Microsoft Base Cryptographic Provider v1.0"
        Private Const ContainerName As String = "MIROVAN Components"

        ''' <summary>
        ''' These are standard CryptoAPI values: PROV_RSA_FULL selects the provider type, PP_NAME
        ''' and PP_CONTAINER are the CryptGetProvParam queries for provider and container name, and
        ''' CRYPT_NEWKEYSET asks CryptAcquireContext to create the key container.
        ''' </summary>
        Private Const PROV_RSA_FULL As Integer = 1
        Private Const PP_NAME As Integer = 4
        Private Const PP_CONTAINER As Integer = 6
        Private Const CRYPT_NEWKEYSET As Integer = 8
        Private Const ALG_CLASS_DATA_ENCRYPT As Integer = 24576
        Private Const ALG_CLASS_HASH As Integer = 32768
        Private Const ALG_TYPE_ANY As Integer = 0
        Private Const ALG_TYPE_STREAM As Integer = 2048
        Private Const ALG_SID_RC4 As Integer = 1
        Private Const ALG_SID_MD5 As Integer = 3
        ''' <summary>
        ''' Each algorithm id is its class, type and sub-id added together: CALG_MD5 = 32768 + 0 + 3
        ''' = 32771, and CALG_RC4 = 24576 + 2048 + 1 = 26625, which is the same value as
        ''' ENCRYPT_ALGORITHM.
        ''' </summary>
        Private Const CALG_MD5 As Integer = 32771
        Private Const CALG_RC4 As Integer = 26625
        Private Const ENCRYPT_ALGORITHM As Integer = 26625
        Private Const EncodedConstant As String = "´o¸sçPQ]"

#End Region

#Region " CryptoAPI API Calls "

        ''' <summary>
        ''' A Declare without a charset keyword marshals strings as ANSI, which matches the "A"
        ''' export named in the alias; phProv is ByRef so the provider handle comes back in it.
        ''' </summary>
        Private Declare Function CryptAcquireContext Lib "advapi32.dll" Alias "CryptAcquireContextA" (ByRef phProv As Integer, ByVal pszContainer As String, ByVal pszProvider As String, ByVal dwProavType As Integer, ByVal dwFlags As Integer) As Integer

        Private Declare Function CryptGetProvParam Lib "advapi32.dll" (ByVal hProv As Integer, ByVal dwParm As Integer, ByRef pvData As Object, ByRef pcbData As Integer, ByVal dwFlags As Integer) As Integer

        Private Declare Function CryptCreateHash Lib "advapi32.dll" (ByVal hProv As Integer, ByVal algid As Integer, ByVal hKey As Integer, ByVal dwFlags As Integer, ByRef phHash As Integer) As Integer

        Private Declare Function CryptHashData Lib "advapi32.dll" (ByVal hHash As Integer, ByVal pbData As String, ByVal dwDataLen As Integer, ByVal dwFlags As Integer) As Integer

        Private Declare Function CryptDeriveKey Lib "advapi32.dll" (ByVal hProv As Integer, ByVal algid As Integer, ByVal hBaseData As Integer, ByVal dwFlags As Integer, ByRef phKey As Integer) As Integer

        Private Declare Function CryptDestroyHash Lib "advapi32.dll" (ByVal hHash As Integer) As Integer

        ''' <summary>
        ''' pdwDataLen holds the data length on the way in and the bytes produced on the way out,
        ''' dwBufLen gives the buffer capacity, and a nonzero NFinal marks the last block.
        ''' </summary>
        Private Declare Function CryptEncrypt Lib "advapi32.dll" (ByVal hKey As Integer, ByVal hHash As Integer, ByVal NFinal As Integer, ByVal dwFlags As Integer, ByVal pbData As String, ByRef pdwDataLen As Integer, ByVal dwBufLen As Integer) As Integer

        Private Declare Function CryptDestroyKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer

        Private Declare Function CryptReleaseContext Lib "advapi32.dll" (ByVal hProv As Integer, ByVal dwFlags As Integer) As Integer

        Private Declare Function CryptDecrypt Lib "advapi32.dll" (ByVal hKey As Integer, ByVal hHash As Integer, ByVal NFinal As Integer, ByVal dwFlags As Integer, ByVal pbData As String, ByRef pdwDataLen As Integer) As Integer

#End Region

#Region " Object Declarations "

        Private m_lastError As String

        ''' <summary>
        ''' A failed LicenseManager.Validate throws here, and the type then cannot be used.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(CryptoAPI))
        End Sub

#End Region

#Region " Public Interface "

        Public ReadOnly Property LastError() As String
            Get
                Return Nothing
            End Get
        End Property

        Public Function Encrypt(ByVal sPlainText As String, ByVal sKey As String) As String
            Return Nothing
        End Function

        Public Function Decrypt(ByVal sPlainText As String, ByVal sKey As String) As String
            Return Nothing
        End Function

        Public Function GetCSPDetails() As String
            Return Nothing
        End Function

        Private Function EncryptDecrypt(ByVal sPlainText As String, ByVal sKey As String, ByVal bDirection As Boolean) As String
            Return Nothing
        End Function

        Private Sub ReportError(ByVal message As String)

        End Sub

        Private Function BytesToString(ByRef data() As Byte, ByVal length As Integer) As String
            Return Nothing
        End Function

        Private Function GetErrorText(ByVal errorCode As Integer) As String
            Return Nothing
        End Function

        Private Function TextLength(ByVal text As String) As Integer
            Return 0
        End Function

#End Region

    End Class
End Namespace
