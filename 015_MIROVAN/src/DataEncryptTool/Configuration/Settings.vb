' Keeps the tool's settings on top of SettingsBase: a DataEncryption scheme held per instance and
' a shared flag for saving the encryption password. ShowEncryptionProperties passes a caller's
' scheme by reference to the library's properties dialog.
Imports MIROVAN.UtilityLibrary

Namespace DataEncryptTool.Configuration

Public Class Settings
    Inherits SettingsBase

    Private defaultDataEncryption As MIROVAN.UtilityLibrary.DataEncryption
    Private Shared defaultSaveEncryptionPassword As Boolean

    ''' <summary>
    ''' Runs once before the type is first used, so the shared flag starts out False.
    ''' </summary>
    Shared Sub New()
        SaveEncryptionPassword = False

    End Sub

    Public Property DataEncryption() As MIROVAN.UtilityLibrary.DataEncryption
        Get
            Return Me.defaultDataEncryption

        End Get
        Set(ByVal value As MIROVAN.UtilityLibrary.DataEncryption)
            Me.defaultDataEncryption = value

        End Set
    End Property


    ''' <summary>
    ''' Shared, so every Settings instance sees one value, unlike DataEncryption.
    ''' </summary>
    Public Shared Property SaveEncryptionPassword() As Boolean
        Get
            Return defaultSaveEncryptionPassword

        End Get
        Set(ByVal value As Boolean)
            defaultSaveEncryptionPassword = value

        End Set
    End Property


    ''' <summary>
    ''' ByRef lets the library call replace the caller's scheme object; the Boolean result comes
    ''' straight from that call.
    ''' </summary>
    Public Shared Function ShowEncryptionProperties(ByRef EncryptionScheme As MIROVAN.UtilityLibrary.DataEncryption) As Boolean
        Return MIROVAN.UtilityLibrary.UI.ShowEncryptionProperties(EncryptionScheme)

    End Function

End Class
End Namespace
