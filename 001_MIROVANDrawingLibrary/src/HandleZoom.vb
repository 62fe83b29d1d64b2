' Grip near a shape's bottom-right corner that follows its zoom factors. RePosition pulls the grip
' inward by half of the width and height lost to getGprZoomX/Y. Draw paints a translucent square
' with a white border and a FillColor ring one unit outside it.
Imports System.Xml.Serialization
<Serializable()>
Public Class HandleZoom
    Inherits Handle

    Public Sub New(ByVal Shape As Shape, ByVal o As String)
        MyBase.New(Shape, o)
        FillColor = Color.Red
    End Sub

    Public Overrides Sub RePosition(ByVal Shape As Shape)
        ' Width 100 at factor 0.5 gives strpX = 25, so X = Truncate(getX1() - 27). A factor above
        ' 1 makes strpX negative and moves the grip outward.
        Dim strpX As Single = (Shape.Width - Shape.Width * Shape.getGprZoomX()) / 2
        Dim strpY As Single = (Shape.Height - Shape.Height * Shape.getGprZoomY()) / 2
        X = CInt(Math.Truncate((Shape.getX1() - 2) - strpX))
        Y = CInt(Math.Truncate((Shape.getY1() - 2) - strpY))
        X1 = X + 5
        Y1 = Y + 5
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using b As New SolidBrush(FillColor)
            Using p As Pen = New Pen(Color.White)
                Using b2 As Pen = New Pen(FillColor)
                    b.Color = FromArgb(b.Color, 80)
                    With g
                        .FillRectangle(b, New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom))
                        .DrawRectangle(p, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                        .DrawRectangle(b2, (X + dx - 1) * zoom, (Y + dy - 1) * zoom, (X1 - X + 2) * zoom, (Y1 - Y + 2) * zoom)
                    End With

                End Using
            End Using
        End Using
    End Sub

End Class
