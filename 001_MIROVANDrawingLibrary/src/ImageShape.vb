''' <summary>
''' A fill shape whose image is its main content: under a hatch the image is drawn first and the
''' hatch over it, where other shapes put their image on top.
''' </summary>
<Serializable()> _
Public MustInherit Class ImageShape
    Inherits FillShape

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
    End Sub

End Class
