Imports System.Componentmodel
Imports System.Xml.Schema
Imports System.Xml.Serialization

<LicenseProvider(GetType(AppLicenseProvider))> _
Partial Public Class frmLicenseRequest

	Shared Sub New()
		LicenseManager.Validate(GetType(frmLicenseRequest))
	End Sub

	''' <summary>
	''' The request text is filled only when the box is empty, so text that is already present is
	''' kept.
	''' </summary>
	Private Sub frmLicenseRequest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The request names the product, the machine and the machine's hardware ID.
		If Me.txtRequest.Text = "" Then Me.txtRequest.Text = String.Join(Environment.NewLine, {"Product: " & Application.ProductName & " " & Application.ProductVersion, "Machine: " & Environment.MachineName, "Device ID: " & New Global.MIROVAN.DataConnect.DeviceID(True, True, True, True, True).ToString()})
	End Sub

	Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
		' Opens the default mail handler with the request text placed after Body= in the mail
		' link.
		OpenURL("mailto:dataconnect@vendor.example?Subject=License%20request%20for%20MIROVAN%20DataConnect&Body=" & Me.txtRequest.Text)
	End Sub

	Private Shared Sub OpenURL(ByVal url As String)
		' Process.Start hands the link to the shell, which opens whatever program is registered
		' for that scheme.
		System.Diagnostics.Process.Start(url)
	End Sub

	Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
		' Copying gives the user a way to send the request when no mail program opens the link.
		System.Windows.Forms.Clipboard.SetDataObject(Me.txtRequest.Text)
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub

End Class
