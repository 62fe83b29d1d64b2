' Handles three buttons on a license request form. One opens the default mail client with a
' prefilled subject, one copies the request text to the clipboard, and one closes the form.
Imports System.Web
Imports System.Web.UI
Namespace DataConnect
Public Class frmLicenseRequest
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' Process.Start can return Nothing when no new process is started, so the wait happens
        ' only if one came back.
        Dim p = System.Diagnostics.Process.Start("mailto:sales@vendor.example?subject=Software Request")
        If p IsNot Nothing Then
            p.WaitForExit()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Clipboard.Clear()
        Clipboard.SetText(txtRequest.Text)
    End Sub

End Class
End Namespace
