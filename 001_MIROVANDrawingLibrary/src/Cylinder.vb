' Builds a cylinder outline into a GraphicsPath from the shape's two corner points, laying it out
' vertically or horizontally according to the Orientation property. AddGp turns the corners into
' an offset, zoomed bounding rectangle and passes it to CreateV or CreateH, which append the
' ellipse, arcs and side lines. The base Curve then adds its own figures to the same path. Setting
' Orientation calls OnChanged.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> _
    Public Class Cylinder

        Inherits Curve

        ''' <summary>
        ''' A new cylinder is horizontal until Orientation is set.
        ''' </summary>
        Private m_Orientation As Orientation = Orientation.Horizontal
        'Default constructor
        Public Sub New()
            MyBase.New()
            endMoveRedim()
        End Sub

        Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
            MyBase.New(x, y, x1, y1)
            endMoveRedim()
        End Sub

        ''' <summary>
        ''' The Orientation of the Cylinder.
        ''' </summary>
        ''' <value>The orientation of the cylinder.</value>
        ''' <returns>The orientation of the cylinder.</returns>
        <Category("Appearance"), _
        Description("The Orientation of the Cylinder.")> _
        Public Property Orientation() As Orientation
            Get
                Return m_Orientation
            End Get
            Set(ByVal Value As Orientation)
                m_Orientation = Value
                OnChanged()
            End Set
        End Property


        Public Overrides Sub AddGp(ByVal gp As Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
            If m_Orientation = Windows.Forms.Orientation.Vertical Then
                ' The offset is added before zooming, but the size is not offset. For example,
                ' X=10, dx=5, zoom=2 gives a left edge of 30. If X1 is less than X, the width is
                ' negative.
                CreateV(gp, New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom))
            Else
                CreateH(gp, New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom))
            End If
            ' Runs after the cylinder figures, so the base class appends to the same path rather
            ' than replacing it.
            MyBase.AddGp(gp, dx, dy, zoom)
        End Sub

        Function CreateV(ByVal gp As System.Drawing.Drawing2D.GraphicsPath, ByVal Area As System.Drawing.RectangleF) As System.Drawing.Drawing2D.GraphicsPath
            ' The top ellipse is one third of the area height. With Height=90 it is 30 high, so
            ' the side lines run from Y+15 to Y+75.
            Dim rectangle As New RectangleF(New PointF(Area.X, Area.Y), _
        New SizeF(Area.Width, _
        Area.Height / 3))
            With gp
                .FillMode = FillMode.Winding
                .AddEllipse(rectangle)
                .AddArc(rectangle, 0, 360)
                .AddLine(New PointF(Area.X, Area.Y + rectangle.Height / 2), _
                 New PointF(Area.X, Area.Y + Area.Height - rectangle.Height / 2))
                ' Starts at the left point and sweeps -180 degrees through the bottom, drawing
                ' only the front half of the base ellipse.
                .AddArc(New RectangleF(New PointF(Area.X, Area.Y + Area.Height - Area.Height / 3), _
            New SizeF(Area.Width, _
        Area.Height / 3)), -180, -180)
                .AddLine(New PointF(Area.X + Area.Width, Area.Y + Area.Height - Area.Height / 3), _
                 New PointF(Area.X + Area.Width, Area.Y + rectangle.Height / 2))
            End With
            Return gp
        End Function
        Function CreateH(ByVal gp As System.Drawing.Drawing2D.GraphicsPath, ByVal Area As System.Drawing.RectangleF) As System.Drawing.Drawing2D.GraphicsPath
            ' The end ellipse sits at the right, one third of the width. With Width=90 it spans
            ' X+60 to X+90, centred at X+75.
            Dim rectangle As New RectangleF(New PointF(Area.X + Area.Width - Area.Width / 3, Area.Y), _
        New SizeF(Area.Width / 3, _
        Area.Height))
            With gp
                .FillMode = FillMode.Winding
                .AddEllipse(rectangle)
                .AddArc(rectangle, 0, 360)
                .AddLine(New PointF(Area.X + Area.Width - Area.Width / 3 + rectangle.Width / 2, Area.Y), _
                 New PointF(Area.X + rectangle.Width / 2, Area.Y))
                ' Starts at the top and sweeps -180 degrees through the left point, drawing only
                ' the near half of the left end.
                .AddArc(New RectangleF(New PointF(Area.X, Area.Y), _
            New SizeF(Area.Width / 3, _
        Area.Height)), -90, -180)
                .AddLine(New PointF(Area.X + rectangle.Width / 2, Area.Y + Area.Height), _
                 New PointF(Area.X + Area.Width - Area.Width / 3 + rectangle.Width / 2, Area.Y + Area.Height))
            End With

            Return gp

        End Function

        ''' <summary>
        ''' The type of Shape.
        ''' </summary>
        ''' <value>The type of Shape.</value>
        ''' <returns>The type of Shape.</returns>
        <Category("Shape"), _
        Description("The Type of Shape."), _
        DisplayName("Type")> _
        Public Overrides ReadOnly Property ShapeType() As String
            Get
                Return "Cylinder"
            End Get
        End Property
        Public Overrides Function ToString() As String
            ' The text form of the shape is its type name.
            Return Me.ShapeType
        End Function
    End Class
