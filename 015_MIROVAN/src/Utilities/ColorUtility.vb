' Holds a shared color-to-text helper whose ColorToString returns Nothing for every color.
Imports MIROVAN
Namespace Global.Utilities
    Friend Class ColorUtility

        Public Sub New()
        End Sub

        Public Shared Function ColorToString(ByVal e As Color) As String
            Return Nothing
        End Function

    End Class
End Namespace
