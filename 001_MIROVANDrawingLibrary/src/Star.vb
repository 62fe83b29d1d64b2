' Builds a closed star polygon as a PointSet. Create gets vertices from the four-argument Create
' overload on a rectangle at the shape's own origin, rounds them to whole pixels and replaces the
' point list. The Width and Height setters rebuild the star after every resize, and the
' coordinate-only constructors build one at once. The constructors given a point list keep those
' points untouched, which is how Copy carries points over unchanged.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel

<Serializable()> _
Partial Public Class Star
    Inherits PointSet
    Public Sub New()
        Me.Create()
        Me.endMoveRedim()
    End Sub
    Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Create()
        Call endMoveRedim()
    End Sub
    Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As ArrayList)
        MyBase.New(x, y, x1, y1, Points)

    End Sub
    Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As List(Of PointWrapper))
        MyBase.New(x, y, x1, y1, Points)

    End Sub
    Protected Friend Overloads Sub Create(Optional ByVal NumberOfPoints As Integer = 5, Optional ByVal Skip As Integer = 2)
        ' X1 - X - Width is 0 because Width is X1 - X, so the rectangle is (0, 0, Width, Height),
        ' relative to the shape position. The start angle of -pi/2 puts the first vertex at the
        ' top, and the defaults of 5 and 2 join every second vertex of five.
        Dim Points() As PointF = Me.Create(-Math.PI / 2, NumberOfPoints, Skip, New Rectangle(New Point(X1 - X - Width, Y1 - Y - Height), New Size(Width, Height)))
        Me.Points.Clear()
        For Each p As PointF In Points
            Me.Points.Add(New PointWrapper(Point.Round(p)))
        Next
        Me.Closed = True

    End Sub
    ''' <summary>
    ''' Returns the inner radius as a fraction of the outer one by intersecting two chords: one from
    ''' the top vertex to the vertex skip steps on, and the mirrored one from the next vertex. For 5
    ''' points and skip 2 this is about 0.382; under 5 points it returns a fixed 0.33.
    ''' </summary>
    Private Function CalculateConcaveRadius(ByVal num_points As Integer, ByVal skip As Integer) As Double
        If (num_points < 5) Then Return 0.33F
        Dim dalpha As Double = (2 * Math.PI) / num_points

        Dim alpha As Double = -Math.PI / 2.0#

        ' Find the positions of four points.
        Dim ip0 As New PointF(Math.Cos(alpha), Math.Sin(alpha))
        Dim ip1 As New PointF(Math.Cos(alpha + (dalpha * skip)), Math.Sin(alpha + dalpha * skip))
        alpha += dalpha
        Dim ip2 As New PointF(Math.Cos(alpha), Math.Sin(alpha))
        Dim ip3 As New PointF(Math.Cos(alpha - dalpha * skip), Math.Sin(alpha - dalpha * skip))

        ' See where P0-P1 and P2-P3 intersect.
        Dim has_position As Boolean, is_parallel As Boolean
        Dim ipOut As PointF
        Dim pa As PointF, pb As PointF
        FindIntersection(ip0, ip1, ip2, ip3, has_position, is_parallel, ipOut, pa, pb)

        ' Return the distance from the origin to ipOut.
        Return Math.Sqrt(ipOut.X * ipOut.X + ipOut.Y * ipOut.Y)

    End Function
    Public Overrides Function Copy() As Shape
        Dim elem As New Star(X, Y, X1, Y1, CopyPoints)
        Copy(Me, elem)
        elem.Closed = Closed
        elem.Curved = Curved
        Return elem
    End Function
    <Category("Size")> _
   <Description("The Width of the Shape.")> _
      <[ReadOnly](False)> _
    Public Overrides Property Width() As Integer

        Get
            Return MyBase.Width

        End Get
        Set(ByVal value As Integer)
            ' Create runs even when the base setter was locked out, and always with the defaults
            ' of 5 points and skip 2.
            MyBase.Width = value
            Create()
        End Set
    End Property
    <Category("Size")> _
          <Description("The Height of the Shape.")> _
          <[ReadOnly](False)> _
    Public Overrides Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal value As Integer)
            MyBase.Height = value
            Create()
        End Set
    End Property
    <Category("Shape")> _
   <DisplayName("Type")> _
   <Description("The Type of Shape.")> _
   Public Overrides ReadOnly Property ShapeType() As [String]
        Get
            Return "Star"
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class
