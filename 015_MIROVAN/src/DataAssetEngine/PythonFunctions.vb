' GetFunctions builds a new, empty list on each call, so a caller may change it without affecting
' others.
Imports System.Collections.Generic

Namespace DataAssetEngine

    Public Class PythonFunctions

        Private m_Functions As List(Of String)

        Public Shared Function GetFunctions() As List(Of String)
            Dim functions As New List(Of String)

            functions.Clear()

            Return (functions)
        End Function

    End Class

End Namespace
