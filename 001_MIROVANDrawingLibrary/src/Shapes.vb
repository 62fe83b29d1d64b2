''' <summary>
''' A serializable Elements collection typed to Shape, adding no members of its own.
''' </summary>
<Serializable()> _
Public Class Shapes
    Inherits Elements(Of Shape)

    Public Sub New()

    End Sub
End Class
