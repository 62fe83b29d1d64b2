Imports System.IO
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core

Namespace DataAssetEngine

    ''' <summary>
    ''' Data Security Helper Class.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DataSecurity

        ''' <summary>
        ''' Try to Encrypt the Data String.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TryEncryptData(ByVal e As String) As String

        End Function

        ''' <summary>
        ''' Try to Decrypt the Data String.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TryDecryptData(ByVal e As String) As String

        End Function

        ''' <summary>
        ''' Try to Decrypt the File.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="p"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TryDecryptFile(ByVal e As String, p As String) As Boolean


        End Function

        ''' <summary>
        ''' Try to Encrypt the File.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="p"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TryEncryptFile(ByVal e As String, p As String) As Boolean


        End Function

        ''' <summary>
        ''' Encrypt the Bytes.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="p"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function EncryptBytes(ByVal e As Byte(), p As String) As Byte()


        End Function

        ''' <summary>
        ''' Encrypt the String.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <param name="p"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function EncryptString(ByVal e As String, p As String) As String

        End Function

    End Class

End Namespace
