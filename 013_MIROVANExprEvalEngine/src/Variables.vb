''' <summary>
''' Uses the default string comparer, so names are case-sensitive; adding an existing name throws.
''' </summary>
Public Class Variables
    Inherits Dictionary(Of String, Object)
    Public Sub New()
    End Sub
    Public Sub New(ByVal dictionary As Dictionary(Of String, Object))

    End Sub
    Public Function Clone() As Variables
    End Function
End Class
