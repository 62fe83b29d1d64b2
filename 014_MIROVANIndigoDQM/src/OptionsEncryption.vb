' Encryption options page with stub members: LoadSettings and SetOptions do nothing,
' ValidateEncryption always returns True, and ActivateControl raises ActivateMe with the control
' it is given.
Imports DataAssetDesigner
Imports MIROVAN.DataBackup

Public Class OptionsEncryption

#Region " Members "

#Region " Events "

    Public Event ActivateMe(ByVal e As System.Windows.Forms.UserControl)

#End Region

#End Region

#Region " Public Methods "

    Public Sub LoadSettings()

    End Sub

    Public Sub SetOptions()

    End Sub

    Public Function ValidateEncryption() As Boolean

        Return True

    End Function

#End Region

#Region " Private Methods "

    Private Sub ActivateControl(ByVal e As System.Windows.Forms.UserControl)

        RaiseEvent ActivateMe(e)

    End Sub

#End Region


End Class
