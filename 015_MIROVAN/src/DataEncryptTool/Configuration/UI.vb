Namespace UtilityLibrary

    ''' <summary>
    ''' The encryption tool's dialogs.
    ''' </summary>
    Public NotInheritable Class UI

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows the encryption scheme's properties in a dialog where they can be edited; True when
        ''' the dialog is closed with OK. Nothing is shown for a scheme that is Nothing.
        ''' </summary>
        Public Shared Function ShowEncryptionProperties(ByRef EncryptionScheme As DataEncryption) As Boolean
            If EncryptionScheme Is Nothing Then Return False
            Using dialog As New Global.DataProviderControls.UITypeEditorDialog(EncryptionScheme, True)
                dialog.Text = "Encryption Properties"
                Return dialog.ShowDialog() = DialogResult.OK
            End Using
        End Function

    End Class

End Namespace
