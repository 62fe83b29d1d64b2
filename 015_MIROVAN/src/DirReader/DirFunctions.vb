' Lists files under a path that match a filter, either as names or as FileSystemInfo objects, and
' splits filter strings. Each function returns Nothing whatever its arguments.
Namespace DirReader

    Public Class DirFunctions

        ''' <summary>
        ''' SearchOption defaults to TopDirectoryOnly, so subdirectories are left out unless
        ''' AllDirectories is passed.
        ''' </summary>
        Public Function GetFiles(ByVal Path As String, ByVal Filter As String, Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As String()
            Return Nothing
        End Function

        Public Function GetFileInfos(ByVal Path As String, ByVal Filter As String, Optional ByVal SearchOption As System.IO.SearchOption = System.IO.SearchOption.TopDirectoryOnly) As List(Of System.IO.FileSystemInfo)
            Return Nothing
        End Function

        Public Shared Function SplitFilter(ByVal Filter As String) As String()
            Return Nothing
        End Function

    End Class

End Namespace
