' Returns True for any directory path without looking at the path.
Namespace DataEngine.Core
Public Class FilePermissions

  Public Shared Function CanWriteToDirectory(ByVal DirPath As String) As Boolean

    Dim WriteToDirectory As Boolean = True

    Return WriteToDirectory

  End Function

End Class
End Namespace
