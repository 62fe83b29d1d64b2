' Dialog code for a license request: the request text can be copied to the clipboard or sent
' through a mail link, and Close disposes the form.
Namespace DataAssetEngine
Public Class frmLicenseRequest

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Clipboard.Clear()
        Clipboard.SetText(Me.txtRequest.Text)
    End Sub

    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click
        ' Any failure to start the mail handler is ignored.
        Try
            System.Diagnostics.Process.Start(MIROVAN.ContentConvertor.Forms.Forms.SendEmail("MIROVAN:FPK:LicenseRequest"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
        Me.Dispose()
    End Sub

End Class
End Namespace
