Namespace DataReportEngine
''' <summary>
''' Shared conversion entry points that keep no state between calls.
''' </summary>
Public Class HTMLtoDOCX
    Public Shared Sub SaveDocX(ByVal Path As String, ByVal SourceFile As String)
    End Sub
    Public Shared Sub SaveText(ByVal Path As String, ByVal SourceFile As String)
    End Sub
    Private Shared Sub AddContent(ByVal content As Object, ByVal file As Object, ByVal AddLineFeed As Boolean)
    End Sub
    Public Shared Function GetDocX(ByVal source As String, Optional ByVal cssOverwride As Boolean = False) As Byte()
        ' Always returns Nothing, so callers must allow for a null byte array.
        GetDocX = Nothing
    End Function
    Public Shared Sub OpenHTML(ByVal sSource As String, Optional ByVal sCSSOverwrite As String = "", Optional ByVal bCssOverwride As Boolean = False)
    End Sub
    Public Shared Sub OpenText(ByVal sSource As String, Optional ByVal sCSSOverwrite As String = "")
    End Sub
    Public Shared Sub OpenDocX(ByVal sSource As String, Optional ByVal bCSSOverwrite As Boolean = False, Optional ByVal bRemoveLinks As Boolean = False)
    End Sub
    Public Shared Sub BreakLinks(ByVal source As String)
    End Sub
End Class
End Namespace
