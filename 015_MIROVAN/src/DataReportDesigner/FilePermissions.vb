' Reports every directory as writable, returning True without checking anything.
Namespace DataReportDesigner
Public Class FilePermissions

    Public Shared Function CanWriteToDirectory(ByVal aDirectory As String) As Boolean
        Return True
    End Function
End Class
End Namespace
