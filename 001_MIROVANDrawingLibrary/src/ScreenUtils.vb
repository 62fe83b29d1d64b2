' Returns the bottom-right corner of a rectangle: its location offset by its width and height.
Imports System.Drawing
Public Class ScreenUtils
    Public Shared Function RightPoint(unitrect As RectangleF) As PointF
        Dim p1 As PointF = unitrect.Location
        Dim x As Single = p1.X + unitrect.Width
        Dim y As Single = p1.Y + unitrect.Height
        Return New PointF(x, y)
    End Function
End Class
