' Places and draws a small square grip on one of the eight compass points of a shape's bounding
' box. RePosition derives the grip from the shape's getX/getY/getX1/getY1 edges according to op.
' Draw paints the grip at the stored position, shifted by the view offset and then scaled by zoom.
Imports System.Xml.Serialization
<Serializable()>
Public Class HandleDim
    Inherits Handle
    Public Sub New(ByVal Shape As Shape, ByVal o As String)
        MyBase.New(Shape, o)
        FillColor = Color.Black
    End Sub

    Public Overrides Sub RePosition(ByVal Shape As Shape)
        ' Each grip is a 5×5 square that starts 2 units before its target point, so it straddles
        ' the edge. For N with getX()=10 and getX1()=50, X = CInt(8 + 20) = 28. An op matching no
        ' case leaves X and Y unchanged, but X1 and Y1 are still recomputed.
        Select Case op
            Case "NW"
                X = Shape.getX() - 2
                Y = Shape.getY() - 2
            Case "N"
                X = CInt(Shape.getX() - 2 + (Shape.getX1() - Shape.getX()) / 2)
                Y = Shape.getY() - 2
            Case "NE"
                X = Shape.getX1() - 2
                Y = Shape.getY() - 2
            Case "E"
                X = Shape.getX1() - 2
                Y = CInt(Shape.getY() - 2 + (Shape.getY1() - Shape.getY()) / 2)
            Case "SE"
                X = Shape.getX1() - 2
                Y = Shape.getY1() - 2
            Case "S"
                X = CInt(Shape.getX() - 2 + (Shape.getX1() - Shape.getX()) / 2)
                Y = Shape.getY1() - 2
            Case "SW"
                X = Shape.getX() - 2
                Y = Shape.getY1() - 2
            Case "W"
                X = Shape.getX() - 2
                Y = CInt(Shape.getY() - 2 + (Shape.getY1() - Shape.getY()) / 2)
        End Select
        X1 = X + 5
        Y1 = Y + 5
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using b As New SolidBrush(FillColor)
            Using p As Pen = New Pen(Color.White)
                ' The fill always uses FromArgb(Color.Black, 80), whatever FillColor holds.
                b.Color = FromArgb(Color.Black, 80)
                g.FillRectangle(b, New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom))
                g.DrawRectangle(p, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
            End Using
        End Using
    End Sub

End Class
