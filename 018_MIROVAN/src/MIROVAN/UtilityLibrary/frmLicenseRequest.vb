Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class frmLicenseRequest

    Shared Sub New()
        ' Runs once, before the form is first used; if the licence provider rejects the type, the
        ' exception stops any instance from being created.
        System.ComponentModel.LicenseManager.Validate(GetType(frmLicenseRequest))
    End Sub

    Private Sub frmLicenseRequest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The request names the product, the machine and the machine's hardware ID.
        If txtRequest.Text = "" Then txtRequest.Text = String.Join(Environment.NewLine, {"Product: " & Application.ProductName & " " & Application.ProductVersion, "Machine: " & Environment.MachineName, "Device ID: " & New Global.MIROVAN.DataConnect.DeviceID(True, True, True, True, True).ToString()})
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        System.Windows.Forms.Clipboard.SetDataObject(Me.txtRequest.Text)
    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' The request in a new e-mail message, as System Status's Send does.
        Email.Send(Subject:="License request for " & Application.ProductName, MessageBody:=Me.txtRequest.Text)
    End Sub

End Class
End Namespace
