#Disable Warning IDE1006 ' Naming Styles
Namespace UtilityLibrary

    Public Class WordWrapper

        Public Shared Function Wrap(ByVal str As String, ByVal len As Integer) As String
            Return String.Empty
        End Function

        Public Shared Function Wrap(ByVal str As String, ByVal len As Integer, ByVal overflow As String) As String
            Return String.Empty
        End Function

        ''' <summary>
        ''' Private, so only the Wrap overloads here can call it. The parameter is Object, so any
        ''' value type-checks.
        ''' </summary>
        Private Shared Function SplitLines(ByVal str As Object, ByVal len As Integer) As String()
            Return Nothing
        End Function

        Private Shared Function SplitWords(ByVal str As Object, ByVal len As Integer) As String()
            Return Nothing
        End Function

    End Class

End Namespace
#Enable Warning IDE1006 ' Naming Styles
