' A dialog form whose constructor calls InitializeComponent, with handlers for the OK and Cancel
' buttons, for the InfoText box changing or losing focus, and for the form's load.
Namespace DataAssetDesigner
    Public Class InfoNoteDialog

        Public Sub New()

            InitializeComponent()

        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub InfoText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub InfoText_Leave(ByVal sender As Object, ByVal e As System.EventArgs)


        End Sub

        Private Sub InfoNoteDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs)


        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        End Sub
    End Class
End Namespace
