' Grip bound to one PointWrapper of a shape, whose X and Y are stored relative to the shape's
' origin. RePosition turns that relative point into absolute handle bounds. Move turns a dragged
' handle back into the relative point, so the two stay in step while the shape origin is unchanged
' between calls.
Imports System.Xml.Serialization
<Serializable()>
Public Class HandlePoint
    Inherits Handle

    Private linkedPoint As PointWrapper
    Public Sub New(ByVal Shape As Shape, ByVal o As String, ByVal p As PointWrapper)
        MyBase.New(Shape)
        op = o
        FillColor = Color.BlueViolet
        ' linkedPoint must be assigned before RePosition, which reads it.
        Me.linkedPoint = p
        RePosition(Shape)
    End Sub

    Public Function GetPoint() As PointWrapper
        Return linkedPoint
    End Function

    ''' <summary>
    ''' Counts as selected when either the handle itself or its linked point is flagged.
    ''' </summary>
    Public Overrides Function IsSelected() As Boolean
        If Selected = False Then
            If linkedPoint.Selected = False Then
                Return False
            End If
        End If
        Return True
    End Function

    Public Overrides Sub Move(ByVal x As Integer, ByVal y As Integer)
        MyBase.Move(x, y)
        ' This is the inverse of RePosition: with getX()=100 and a handle at X=113, the point gets
        ' 113 + 2 - 100 = 15.
        Me.linkedPoint.X = CInt((Me.X + 2) - Shape.getX())
        Me.linkedPoint.Y = CInt((Me.Y + 2) - Shape.getY())
    End Sub

    Public Overrides Sub RePosition(ByVal Shape As Shape)
        X = CInt((linkedPoint.X + Shape.getX() - 2))
        Y = CInt((linkedPoint.Y + Shape.getY() - 2))
        X1 = X + 5
        Y1 = Y + 5
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using b As New SolidBrush(FillColor)
            Using p As Pen = New Pen(Color.White)
                Using b2 As Pen = New Pen(FillColor)
                    b.Color = FromArgb(b.Color, 80)
                    ' The ring turns red for either kind of selection.
                    If IsSelected() Then
                        b2.Color = Color.Red
                    End If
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
