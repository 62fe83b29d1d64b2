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

        ''' <summary>
        ''' Encrypts a file on disk: the file chosen is encrypted with the data encryption password
        ''' (DataEncryption.DataEncryptionPassword) and saved under the name chosen.
        ''' </summary>
        Public Shared Sub ShowFileEncrypt(Optional ByVal owner As IWin32Window = Nothing)
            Dim source As String = AskFileName(New OpenFileDialog With {.Title = "Encrypt File"}, owner)
            If source Is Nothing Then Return
            Dim target As String = AskFileName(New SaveFileDialog With {.Title = "Save Encrypted File", .FileName = IO.Path.GetFileNameWithoutExtension(source) & ".ecf"}, owner)
            If target Is Nothing Then Return
            IO.File.WriteAllBytes(target, DataEncryption.EncryptData(IO.File.ReadAllBytes(source), DataEncryption.DataEncryptionPassword))
        End Sub

        ''' <summary>
        ''' Decrypts a file on disk made by ShowFileEncrypt, with the data encryption password, and
        ''' saves the plain data under the name chosen. A file that does not decrypt with that
        ''' password is told in a message and nothing is saved.
        ''' </summary>
        Public Shared Sub ShowFileDecrypt(Optional ByVal owner As IWin32Window = Nothing)
            Dim source As String = AskFileName(New OpenFileDialog With {.Title = "Decrypt File"}, owner)
            If source Is Nothing Then Return
            Dim data As Byte()
            Try
                data = DataEncryption.DecryptData(IO.File.ReadAllBytes(source), DataEncryption.DataEncryptionPassword)
            Catch ex As Exception
                MessageBox.Show(owner, "The file was not decrypted: " & ex.Message, "Decrypt File", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End Try
            Dim target As String = AskFileName(New SaveFileDialog With {.Title = "Save Decrypted File", .FileName = IO.Path.GetFileNameWithoutExtension(source)}, owner)
            If target Is Nothing Then Return
            IO.File.WriteAllBytes(target, data)
        End Sub

        ''' <summary>
        ''' The file named in the dialog (encrypted files and all the other kinds the encryption
        ''' tool names), or Nothing when it is cancelled.
        ''' </summary>
        Private Shared Function AskFileName(ByVal dialog As FileDialog, ByVal owner As IWin32Window) As String
            Using dialog
                dialog.Filter = DataEncryption.FileExtensions
                dialog.FilterIndex = 6
                If dialog.ShowDialog(owner) <> DialogResult.OK Then Return Nothing
                Return dialog.FileName
            End Using
        End Function

    End Class

End Namespace
