' Handles the license request form's buttons. Copy puts the request text on the clipboard and
' confirms with a message box. Email opens the system's default mailto handler with a prefilled
' body, and Close disposes the form.
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.UtilityLibrary.UI

Namespace DataEncryptTool
Public Class frmLicenseRequest

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Clipboard.SetText(Me.txtRequest.Text)

        MsgBox("The request details are now on the clipboard.", MsgBoxStyle.OkOnly, Application.ProductName)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()

    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        System.Diagnostics.Process.Start("mailto:support@licensing.example?Body=Please paste the Data Encryption Tool License details here.")

    End Sub

End Class
End Namespace
