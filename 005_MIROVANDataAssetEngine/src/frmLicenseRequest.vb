' Dialog showing a license request text that the user can save to a .key file or copy to the
' clipboard. Any failure is logged with the full exception and then reported in a warning box
' instead of being rethrown.
Imports System.Windows.Forms
Imports MIROVAN.UtilityLibrary

Public Class frmLicenseRequest

    Sub New()
        InitializeComponent()

#If Not DEBUG Then
        ' Compiled in only for non-DEBUG builds, so release builds hide the save-to-file button
        ' and only copying remains.
        btnEmail.Visible = False
#End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler writes the request text to a file the user picks; nothing is
    ''' sent.
    ''' </summary>
    Private Sub EmailLicenseRequest(sender As Object, e As EventArgs) Handles btnEmail.Click
        Try

            Using saveFile As New SaveFileDialog
                saveFile.AddExtension = True
                saveFile.CheckPathExists = True

                saveFile.DefaultExt = ".key"
                ' Default file name is AssemblyGuid with spaces turned into dots, e.g. "ab cd"
                ' becomes "ab.cd".
                saveFile.FileName = AssemblyGuid.Replace(" ", ".")
                saveFile.Filter = "Engine V4 Co-Pilot License Request Key File (*.key)|*.key"
                saveFile.OverwritePrompt = True
                saveFile.RestoreDirectory = True
                saveFile.Title = "Save Request As ..."

                If saveFile.ShowDialog(Me) = DialogResult.OK Then

                    ' Writing replaces any existing file; OverwritePrompt has already asked the
                    ' user to confirm that.
                    IO.File.WriteAllText(saveFile.FileName, txtRequest.Text)

                End If
            End Using

        Catch ex As Exception
            Logger.Instance.WriteToLog("An Error Occured while Attempting to Email a License Request. Operation Failed. Error: " & ex.ToString)

            MessageBox.Show("Unable to Submit Request to Licensing Service. Operation was not completed successfully. Please try again later.", "Co-Pilot License Request Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    Private Sub CopyRequestToClipboard(sender As Object, e As EventArgs) Handles btnCopy.Click
        Try
            ' TextBox.Copy copies only the current selection, so the whole text is selected first.
            txtRequest.SelectAll()
            txtRequest.Copy()

            MessageBox.Show("Copied License Request to System Clipboard", "Co-Pilot License Request Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            Logger.Instance.WriteToLog("A Failure occured while attempting to Copy License Request Key to System Clipboard. Operation Failed. Error: " & ex.ToString)

            MessageBox.Show("Unable to Copy License Request to System Clipboard. Operation was not completed successfully. Please try again later.", "Co-Pilot License Request Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    Private Sub CloseDialog(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

End Class
