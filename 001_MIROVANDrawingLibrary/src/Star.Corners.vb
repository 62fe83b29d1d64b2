Imports System.Drawing

Partial Public Class Star

    ''' <summary>
    ''' The corners of a star inside rect: NumberOfPoints tips on the ellipse that fills rect,
    ''' starting at startAngle (radians, -π/2 is the top) and going clockwise, with an inner
    ''' corner between each two tips at the concave radius that Skip gives. Example: 5 points,
    ''' skip 2 in a 100 by 100 square give 10 corners, the first at (50, 0).
    ''' </summary>
    Protected Friend Overloads Function Create(ByVal startAngle As Double, ByVal NumberOfPoints As Integer, ByVal Skip As Integer, ByVal rect As RectangleF) As PointF()
        If NumberOfPoints < 2 Then NumberOfPoints = 2
        Dim cx As Double = rect.X + rect.Width / 2
        Dim cy As Double = rect.Y + rect.Height / 2
        Dim rx As Double = rect.Width / 2
        Dim ry As Double = rect.Height / 2
        Dim concave As Double = CalculateConcaveRadius(NumberOfPoints, Skip)
        Dim dtheta As Double = 2 * Math.PI / NumberOfPoints
        Dim pts(2 * NumberOfPoints - 1) As PointF
        Dim theta As Double = startAngle
        For i As Integer = 0 To NumberOfPoints - 1
            pts(2 * i) = New PointF(CSng(cx + rx * Math.Cos(theta)), CSng(cy + ry * Math.Sin(theta)))
            theta += dtheta / 2
            pts(2 * i + 1) = New PointF(CSng(cx + rx * concave * Math.Cos(theta)), CSng(cy + ry * concave * Math.Sin(theta)))
            theta += dtheta / 2
        Next
        Return pts
    End Function

    ''' <summary>
    ''' Where the line through p1 and p2 meets the line through p3 and p4. lines_intersect is
    ''' False, and is_parallel True, when they never meet. close_p1 and close_p2 are the points
    ''' of the two segments nearest each other.
    ''' </summary>
    Private Sub FindIntersection(ByVal p1 As PointF, ByVal p2 As PointF, ByVal p3 As PointF, ByVal p4 As PointF, _
                                 ByRef lines_intersect As Boolean, ByRef is_parallel As Boolean, ByRef intersection As PointF, _
                                 ByRef close_p1 As PointF, ByRef close_p2 As PointF)
        Dim dx12 As Single = p2.X - p1.X
        Dim dy12 As Single = p2.Y - p1.Y
        Dim dx34 As Single = p4.X - p3.X
        Dim dy34 As Single = p4.Y - p3.Y
        Dim denominator As Single = dy12 * dx34 - dx12 * dy34
        If Math.Abs(denominator) < 0.000001F Then
            lines_intersect = False
            is_parallel = True
            intersection = New PointF(Single.NaN, Single.NaN)
            close_p1 = intersection
            close_p2 = intersection
            Return
        End If
        is_parallel = False
        lines_intersect = True
        Dim t1 As Single = ((p1.X - p3.X) * dy34 + (p3.Y - p1.Y) * dx34) / denominator
        Dim t2 As Single = ((p3.X - p1.X) * dy12 + (p1.Y - p3.Y) * dx12) / -denominator
        intersection = New PointF(p1.X + dx12 * t1, p1.Y + dy12 * t1)
        t1 = Math.Max(0, Math.Min(1, t1))
        t2 = Math.Max(0, Math.Min(1, t2))
        close_p1 = New PointF(p1.X + dx12 * t1, p1.Y + dy12 * t1)
        close_p2 = New PointF(p3.X + dx34 * t2, p3.Y + dy34 * t2)
    End Sub

End Class
