' A license request form that shows the request text, with buttons to copy it, open a LicenseForm
' dialog, and close.
Namespace DataReportDesigner
Public Class frmLicenseRequest

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Selecting all first makes Copy put the whole request on the clipboard, not only the
        ' user's selection.
        Me.txtRequest.SelectAll()
        Me.txtRequest.Copy()

    End Sub

    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click

        Dim licForm As New LicenseForm
        licForm.StartPosition = FormStartPosition.CenterScreen
        licForm.ShowDialog(Me)

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
End Namespace
