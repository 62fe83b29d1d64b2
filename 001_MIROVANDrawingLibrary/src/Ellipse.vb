' Defines an ellipse shape drawn inside the rectangle from (X, Y) to (X1, Y1). It adds itself to a
' shared graphics path and keeps a copy of itself as undo state when selected.
Imports System.Drawing.Drawing2D

<Serializable()> _
Public Class Ellipse : Inherits Curve

    Sub New()
        MyBase.New()
        Me.endMoveRedim()
    End Sub

    Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)

        Me.endMoveRedim()
    End Sub

    <System.ComponentModel.DisplayName("Type"), _
    System.ComponentModel.Description("The Type of Shape."), _
    System.ComponentModel.Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Ellipse"
        End Get
    End Property

    Public Overrides Function Copy() As Shape
        Dim fs As New Ellipse(X, Y, X1, Y1)

        Copy(Me, fs)

        Return fs
    End Function

    Public Overrides Sub [Select]()
        ' Undo gets a new Ellipse built by Copy, so later edits to this shape leave that snapshot
        ' unchanged.
        MyBase.Undo = Me.Copy
    End Sub


    Public Overrides Sub AddGp(ByVal gp As System.Drawing.Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        ' The offset is applied before zoom: with X=10, dx=5 and zoom=2, the left edge lands at
        ' 30. The width (X1-X)*zoom gets no offset.
        gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)

        MyBase.AddGp(gp, dx, dy, zoom)
    End Sub

    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class
