' Declares a status-update method and handlers for cancel, execute and load on this dialog; each
' body is empty, so calling any of them changes nothing.
Partial Public Class DataMigrationWarningDialog

    Public Sub UpdateStatus(er As String, text As String)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DataMigrationWarningDialog_Load(sender As Object, e As EventArgs)
    End Sub
End Class
