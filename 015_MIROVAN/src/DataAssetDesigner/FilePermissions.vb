Namespace DataAssetDesigner
    ''' <summary>
    ''' Holds only shared members, so callers never need an instance.
    ''' </summary>
    Public Class FilePermissions
        Public Shared Function CanWriteToDirectory(ByVal filePath As String) As Boolean

        End Function
    End Class
End Namespace
