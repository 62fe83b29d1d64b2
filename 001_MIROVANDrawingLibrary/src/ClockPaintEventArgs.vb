''' <summary>
''' Paint data for one clock element. A handler of the element's painting event may set Brush;
''' the element then paints with it instead of its colour. The brush belongs to whoever set it.
''' </summary>
Public Class ClockPaintEventArgs
    Inherits PaintEventArgs

    Public Sub New(ByVal graphics As Graphics, ByVal clipRect As Rectangle)
        MyBase.New(graphics, clipRect)
    End Sub

    Public Property Brush As Brush

End Class
