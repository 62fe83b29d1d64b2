' Draws a shape defined by a list of points stored as offsets from the shape's X, Y corner, as
' straight lines, a polygon, an open curve or a closed curve, depending on Curved and Closed.
' setupSize derives X1, Y1 from the largest offsets, then rePos shifts the offsets so the smallest
' becomes zero and moves X, Y by the same amount, which leaves absolute positions unchanged.
' Resizing, grid snapping, rotating and mirroring change the offsets in place. Copy makes a deep
' copy of the points. PointColorSet only adds constructors that pass their arguments through.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports SVG
<Serializable()>
Public Class PointSet
    Inherits FillShape


#Region "Points"
    Private m_Curved As Boolean = False
    Private m_Closed As Boolean = False
    ''' <summary>
    ''' Offsets relative to X, Y. getRealPosPoints, Contains and Select add X, Y back to get
    ''' absolute positions.
    ''' </summary>
    Private m_points As List(Of PointWrapper)

#Region "Constructors"
    Public Sub New()
        MyBase.New()
        ' m_points is still Nothing at this point, so setupSize and the override of endMoveRedim
        ' skip their point work. Only the base part of endMoveRedim runs.
        setupSize()
        endMoveRedim()
        m_points = New List(Of PointWrapper)
        m_points.Add(New PointWrapper(X, Y))
        m_points.Add(New PointWrapper(X1, Y1))
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        setupSize()
        endMoveRedim()
        m_points = New List(Of PointWrapper)
        m_points.Add(New PointWrapper(x, y))
        m_points.Add(New PointWrapper(x1, y1))
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As ArrayList)
        MyBase.New(x, y, x1, y1)
        setupSize()
        endMoveRedim()
        m_points = New List(Of PointWrapper)
        ' The PointWrapper objects from the argument are added to the list as they are, without
        ' copying them.
        For Each p As PointWrapper In Points
            m_points.Add(p)
        Next
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As List(Of PointWrapper))
        MyBase.New(x, y, x1, y1)
        setupSize()
        endMoveRedim()
        m_points = New List(Of PointWrapper)
        For Each p As PointWrapper In Points
            m_points.Add(p)
        Next
    End Sub

#End Region

    <Description("The Width of the Shape."), [ReadOnly](True), Category("Size")> _
    Public Overrides Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
        Set(ByVal value As Integer)
            MyBase.Width = value
        End Set
    End Property

    <Description("The Height of the Shape."), [ReadOnly](True), Category("Size")> _
    Public Overrides Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal value As Integer)
            MyBase.Height = value
        End Set
    End Property
    <Category("Polygon"), Title("Points"), TypeConverter(GetType(ElementArrayConverter))> _
<Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <Description("Points")> _
    Public Property Points() As List(Of PointWrapper)
        Get
            Return m_points
        End Get
        Set(ByVal value As List(Of PointWrapper))
            m_points = value
            OnChanged()
        End Set
    End Property
    <Description("Curved")> _
<Category("Polygon")> _
Public Property Curved() As Boolean
        Get
            Return m_Curved
        End Get
        Set(ByVal value As Boolean)
            m_Curved = value
            OnChanged()
        End Set
    End Property
    <Description("Closed"), Category("Polygon")> _
 Public Property Closed() As Boolean
        Get
            Return m_Closed
        End Get
        Set(ByVal value As Boolean)
            m_Closed = value
            OnChanged()
        End Set
    End Property

    <DisplayName("Type"), Category("Shape"), Description("The Type of Shape.")> _
   Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Point Set"
        End Get
    End Property

    ''' <summary>
    ''' Normalizes the offsets without moving the drawn shape. With offsets (5,10) and (20,3) and
    ''' X=100, Y=100, the minimum is (5,3). The offsets become (0,7) and (15,0), and X=105, Y=103.
    ''' </summary>
    Private Sub rePos()
        If m_points IsNot Nothing Then
            ' These mins are seeded from the first point and not from zero. A list that is
            ' entirely positive can then still shift down to zero. An empty list leaves the mins
            ' at 0, so nothing moves.
            Dim minx As Single = 0, miny As Single = 0
            For Each p As PointWrapper In m_points
                minx = p.X
                miny = p.Y
                Exit For
            Next
            For Each p As PointWrapper In m_points
                If p.X < minx Then
                    minx = p.X
                End If
                If p.Y < miny Then
                    miny = p.Y
                End If
            Next
            For Each p As PointWrapper In m_points
                p.X -= minx
                p.Y -= miny
            Next
            X += minx
            Y += miny
        End If
    End Sub

    Public Function getRealPosPoints() As ArrayList
        Dim list As New ArrayList
        For Each p As PointWrapper In m_points
            list.Add(New PointWrapper(p.X + X, p.Y + Y))
        Next
        Return list
    End Function

    ''' <summary>
    ''' mx and my start at 0, so a negative offset never shrinks the bounds below X, Y. X1 and Y1
    ''' are set from the offsets as they are before rePos normalizes them.
    ''' </summary>
    Public Sub setupSize()
        If m_points IsNot Nothing Then
            Dim mx As Integer = 0, my As Integer = 0
            For Each p As PointWrapper In m_points
                If p.X > mx Then
                    mx = p.X
                End If
                If p.Y > my Then
                    my = p.Y
                End If
            Next
            Y1 = Y + my
            X1 = X + mx
            rePos()
        End If
    End Sub
    ''' <summary>
    ''' The points are offsets from X, Y: each is shifted by the offset and then scaled, as the
    ''' other shapes do. Curved draws a curve through them, Closed joins the last point to the first.
    ''' </summary>
    Public Overrides Sub AddGp(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        ' With zero or one point the shape adds no figure of its own, but the base contribution
        ' below is still added.
        If m_points IsNot Nothing AndAlso m_points.Count > 1 Then
            Dim pts(m_points.Count - 1) As PointF
            For i As Integer = 0 To m_points.Count - 1
                pts(i) = New PointF((X + dx + m_points(i).X) * zoom, (Y + dy + m_points(i).Y) * zoom)
            Next
            ' The case where both flags are set is tested first, so it takes priority over either
            ' flag on its own.
            If m_Curved AndAlso m_Closed Then
                gp.AddClosedCurve(pts)
            ElseIf m_Curved Then
                gp.AddCurve(pts)
            ElseIf m_Closed Then
                gp.AddPolygon(pts)
            Else
                gp.AddLines(pts)
            End If
        End If
        MyBase.AddGp(gp, dx, dy, zoom)
    End Sub
    ''' <summary>
    ''' The point is appended as an offset from X, Y. X1, Y1 are not recomputed here.
    ''' </summary>
    Public Sub AddPoint(ByVal p As Point)
        m_points.Add(New PointWrapper(p))
    End Sub
    ''' <summary>
    ''' This pairs with redim. redim calls Zoom on each point while resizing, and this calls EndZoom
    ''' on each point once the move or resize ends.
    ''' </summary>
    Public Overrides Sub endMoveRedim()
        MyBase.endMoveRedim()
        If m_points IsNot Nothing Then
            For Each p As PointWrapper In m_points
                p.EndZoom()
            Next
        End If
    End Sub
    Public Overrides Sub [redim](ByVal x As Integer, ByVal y As Integer, ByVal redimSt As String)
        MyBase.redim(x, y, redimSt)
        ' This is the ratio of the current size to the size when the resize started. A start width
        ' of 100 stretched to 150 gives a Wfactor of 1.5, and each offset is scaled by that.
        Dim Wfactor As Single = (X1 - X) / (startX1 - startX)
        Dim Hfactor As Single = (Y1 - Y) / (startY1 - startY)
        For Each p As PointWrapper In m_points
            p.Zoom(Wfactor, Hfactor)
        Next
    End Sub

    Public Overrides Function Contains(ByVal px As Integer, ByVal py As Integer) As Boolean
        ' The hit box starts from the X..X1, Y..Y1 rectangle and grows to cover every absolute
        ' point. Rectangle.Contains excludes the right and bottom edges, so with X=0 and X1=10,
        ' px=10 misses.
        Dim minX As Integer = X, minY As Integer = Y, maxX As Integer = X1, maxY As Integer = Y1
        For Each p As PointWrapper In m_points
            If minX > X + p.X Then
                minX = X + p.X
            End If
            If minY > Y + p.Y Then
                minY = Y + p.Y
            End If
            If maxX < X + p.X Then
                maxX = X + p.X
            End If
            If maxY < Y + p.Y Then
                maxY = Y + p.Y
            End If
        Next
        Dim r As New Rectangle(minX, minY, maxX - minX, maxY - minY)
        Return r.Contains(px, py)
    End Function
    Public Overrides Sub Fit2grid(ByVal gridsize As Integer)
        MyBase.Fit2grid(gridsize)
        If m_points IsNot Nothing Then
            For Each p As PointWrapper In m_points
                ' Integer division truncates, so with gridsize 10 an offset of 27 snaps down to
                ' 20. A gridsize of 0 throws DivideByZeroException.
                p.X = gridsize * (p.X \ gridsize)
                p.Y = gridsize * (p.Y \ gridsize)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The pending Rotation is applied to the offsets themselves, and then Rotation is reset to 0,
    ''' so the rotation is not applied a second time. Only a positive Rotation is committed. The
    ''' centre is half the width and height in local offset coordinates, using integer division. The
    ''' x and y arguments are not used.
    ''' </summary>
    Public Overrides Sub CommitRotate(ByVal x As Single, ByVal y As Single)

        If Rotation > 0 Then
            Dim centerY As Single = 0, centerX As Single

            centerX = (X1 - X) \ 2
            centerY = (Y1 - Y) \ 2
            For Each p As PointWrapper In m_points
                p.RotateAt(centerX, centerY, Rotation)
            Next
            Rotation = 0
        End If
    End Sub
    ''' <summary>
    ''' Each offset is reflected across the shape's width and/or height. setupSize then recomputes
    ''' the bounds and renormalizes the offsets.
    ''' </summary>
    Public Sub CommitMirror(ByVal xmirr As Boolean, ByVal ymirr As Boolean)
        For Each p As PointWrapper In m_points
            If xmirr Then
                p.XMirror(Width)
            End If
            If ymirr Then
                p.YMirror(Height)
            End If
        Next
        setupSize()
    End Sub
    ''' <summary>
    ''' Clears only the per-point selection flags.
    ''' </summary>
    Public Overrides Sub DeSelect()
        For Each p As PointWrapper In m_points
            p.Selected = False
        Next
    End Sub
    ''' <summary>
    ''' Selects the points whose absolute position lies inside the drag rectangle. The rectangle
    ''' needs sX &lt;= eX and sY &lt;= eY. A reversed drag gives a negative size, which contains no
    ''' point.
    ''' </summary>
    Public Overrides Sub [Select](ByVal sX As Integer, ByVal sY As Integer, ByVal eX As Integer, ByVal eY As Integer)
        For Each p As PointWrapper In m_points
            p.Selected = False
            Dim r As New Rectangle(sX, sY, eX - sX, eY - sY)
            Dim p1 As New Point(p.X + X, p.Y + Y)
            If r.Contains(p1) Then
                p.Selected = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Makes a deep copy: each point is copied, and then the FillShape properties, Closed and
    ''' Curved are copied onto the new PointSet.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim temp As New ArrayList
        If m_points IsNot Nothing Then
            For Each p As PointWrapper In m_points
                temp.Add(p.Copy)
            Next
        End If
        Dim pset As New PointSet(X, Y, X1, Y1, temp)
        pset.Copy(DirectCast(Me, FillShape))
        With pset
            .Closed = Closed
            .Curved = Curved
        End With
        Return pset
    End Function
    ''' <summary>
    ''' Throws InvalidCastException if Shape is not a PointSet. The base properties are copied
    ''' before the flags are.
    ''' </summary>
    Public Overloads Sub CopyFrom(ByVal Shape As FillShape)
        Copy(Shape, DirectCast(Me, FillShape))
        Curved = DirectCast(Shape, PointSet).Curved
        Closed = DirectCast(Shape, PointSet).Closed
    End Sub
#End Region

    ''' <summary>
    ''' Returns copies of the points, so edits to the result do not touch this shape. If Points is
    ''' Nothing, the result is an empty list.
    ''' </summary>
    Public Function CopyPoints() As List(Of PointWrapper)
        Dim theCopy As New List(Of PointWrapper)

        If Points IsNot Nothing Then
            For Each p As PointWrapper In Points
                theCopy.Add(p.Copy)
            Next
        End If

        Return theCopy
    End Function

    ''' <summary>
    ''' When the shape is selected, a snapshot is stored as the Undo state.
    ''' </summary>
    Public Overrides Sub [Select]()
        Undo = Copy()
    End Sub

    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class

<Serializable()>
Public Class PointColorSet
    Inherits PointSet


    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal a As ArrayList)
        MyBase.New(x, y, x1, y1, a)
    End Sub


    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class
