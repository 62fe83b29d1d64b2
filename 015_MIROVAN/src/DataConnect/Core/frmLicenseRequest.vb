' Key request form whose Copy, Email and Close button handlers each return immediately, so
' clicking them leaves the form unchanged.
Imports System.Data.SqlClient
Imports System.Net.Mail

Namespace DataConnect.Core
Public Class frmLicenseRequest

#Region " Key Request Form "

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click

        Return

    End Sub

    Private Sub btnEmail_Click(sender As Object, e As EventArgs) Handles btnEmail.Click

        Return

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Return

    End Sub

#End Region

End Class
End Namespace
