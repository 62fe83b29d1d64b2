' Backs a form that shows a license request text and lets the user copy it or send it by email to
' the licensing address from the resources; the type checks its own license once before first use.
Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel.LicenseProvider

Namespace MIROVAN.DataConnect
<LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))>
Public Class frmLicenseRequest

    Shared Sub New()
        LicenseManager.Validate(GetType(frmLicenseRequest))
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        txtRequest.SelectAll()
        ' Copy takes only the selected text, so the whole box is selected first.
        txtRequest.Copy()
    End Sub

    Private Sub btnEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' The request text is escaped, so its line breaks and ampersands stay inside the body; %0A
        ' puts it on a new line. Process.Start hands the mailto link to the default mail handler.
        System.Diagnostics.Process.Start(String.Format("mailto:{0}?subject=Please License: {1} {2}&body=Replace this text with additional information you want to include.%0A{3}",
        Global.My.Resources.LicenseServerEmail, Environment.MachineName, Global.My.Resources.ProductName, Uri.EscapeDataString(txtRequest.Text)))
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
