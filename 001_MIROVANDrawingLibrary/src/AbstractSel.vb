Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' The frame drawn around the selected shape, with its handles. It is a shape of its own that
''' the canvas control moves and resizes together with the selection, and it tells which handle
''' lies under the mouse.
''' </summary>
<Serializable()> _
Public MustInherit Class AbstractSel
    Inherits Shape

    Private m_Shape As Shape
    Protected m_Handles As New List(Of Handle)
    ''' <summary>
    ''' The handle last found under the mouse by IsOver; Nothing when the mouse is elsewhere.
    ''' </summary>
    Protected m_Active As Handle

    Public Sub New(ByVal Shape As Shape)
        MyBase.New(Shape.getX(), Shape.getY(), Shape.getX1(), Shape.getY1())
        m_Shape = Shape
        Selected = False
        endMoveRedim()
    End Sub

    Public ReadOnly Property Shape() As Shape
        Get
            Return m_Shape
        End Get
    End Property

    ''' <summary>
    ''' The operation of the handle at (x, y), "C" inside the frame to move the shape, or an
    ''' empty string.
    ''' </summary>
    Public Overridable Function IsOver(ByVal px As Integer, ByVal py As Integer) As String
        m_Active = Nothing
        For i As Integer = m_Handles.Count - 1 To 0 Step -1
            If m_Handles(i).IsOver(px, py) Then
                m_Active = m_Handles(i)
                Return m_Handles(i).Operation
            End If
        Next
        If m_Shape IsNot Nothing AndAlso m_Shape.Contains(px, py) Then Return "C"
        Return String.Empty
    End Function

    ''' <summary>
    ''' Follows the shape after it moved or changed size.
    ''' </summary>
    Public Sub RePosition()
        If m_Shape Is Nothing Then Return
        X = m_Shape.getX() : Y = m_Shape.getY() : X1 = m_Shape.getX1() : Y1 = m_Shape.getY1()
        For Each h As Handle In m_Handles
            h.RePosition(m_Shape)
        Next
    End Sub

    Public Overrides Sub endMoveRedim()
        MyBase.endMoveRedim()
        If m_Handles Is Nothing Then Return
        For Each h As Handle In m_Handles
            h.endMoveRedim()
        Next
    End Sub

    ''' <summary>
    ''' A dashed frame around the shape, then the handles over it.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using p As New Pen(Color.Gray)
            p.DashStyle = DashStyle.Dash
            g.DrawRectangle(p, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
        End Using
        For Each h As Handle In m_Handles
            h.Draw(g, dx, dy, zoom)
        Next
    End Sub

End Class

''' <summary>
''' The frame of an ordinary shape: eight resize handles, and a rotation handle where the shape
''' can turn.
''' </summary>
<Serializable()> _
Public Class RectangleSel
    Inherits AbstractSel

    Public Sub New(ByVal Shape As Shape)
        MyBase.New(Shape)
        For Each o As String In New String() {"NW", "N", "NE", "E", "SE", "S", "SW", "W"}
            m_Handles.Add(New HandleDim(Shape, o))
        Next
        If Shape.CanRotate() Then m_Handles.Add(New HandleRot(Shape))
    End Sub

End Class

''' <summary>
''' The frame of a point set: besides the resize and rotation handles, one handle on each point
''' and one between each pair of neighbouring points to add a point there.
''' </summary>
<Serializable()> _
Public Class PolygonSel
    Inherits RectangleSel

    Private ReadOnly m_PointHandles As New List(Of HandlePoint)
    Private ReadOnly m_NewPointHandles As New List(Of HandleNewPoint)

    Public Sub New(ByVal Shape As Shape)
        MyBase.New(Shape)
        Dim ps As PointSet = TryCast(Shape, PointSet)
        If ps Is Nothing OrElse ps.Points Is Nothing Then Return
        For Each p As PointWrapper In ps.Points
            Dim h As New HandlePoint(Shape, "P", p)
            m_PointHandles.Add(h)
            m_Handles.Add(h)
        Next
        reCreateCreationHandles(ps)
    End Sub

    ''' <summary>
    ''' Moves every point handle that is selected, itself or through its point, together with
    ''' the point; offsets count from where the drag began. A dragged add-point handle moves too.
    ''' </summary>
    Public Sub movePoints(ByVal dx As Integer, ByVal dy As Integer)
        For Each h As HandlePoint In m_PointHandles
            If h.IsSelected() Then h.Move(dx, dy)
        Next
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() Then h.Move(dx, dy)
        Next
    End Sub

    ''' <summary>
    ''' Puts the add-point handles back between the points; the one being dragged stays where it
    ''' is.
    ''' </summary>
    Public Sub reCreateCreationHandles(ByVal PointSet As PointSet)
        Dim dragged As HandleNewPoint = Nothing
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() Then dragged = h Else m_Handles.Remove(h)
        Next
        m_NewPointHandles.Clear()
        If dragged IsNot Nothing Then m_NewPointHandles.Add(dragged)
        Dim pts As List(Of PointWrapper) = PointSet.Points
        For i As Integer = 0 To pts.Count - 2
            If dragged IsNot Nothing AndAlso dragged.Index = i + 2 Then Continue For
            Dim h As New HandleNewPoint(PointSet, pts(i), pts(i + 1), i + 2)
            m_NewPointHandles.Add(h)
            m_Handles.Add(h)
        Next
    End Sub

    ''' <summary>
    ''' Marks the point or add-point handle under the mouse as the one to drag; the others stay
    ''' selected only through their selected points.
    ''' </summary>
    Public Overrides Function IsOver(ByVal px As Integer, ByVal py As Integer) As String
        Dim res As String = MyBase.IsOver(px, py)
        For Each h As Handle In m_Handles
            h.Selected = h Is m_Active AndAlso (res = "P" OrElse res = "NP")
        Next
        Return res
    End Function

    ''' <summary>
    ''' The point dropped by the add-point handle that was dragged, relative to the shape.
    ''' </summary>
    Public Function getNewPoint() As PointWrapper
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() Then Return h.getPoint()
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The one-based place of that new point, or 0 when no add-point handle was dragged.
    ''' </summary>
    Public Function getIndex() As Integer
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() AndAlso h.Moved() Then Return h.Index
        Next
        Return 0
    End Function

    Public Function getSelPoints() As ArrayList
        Dim list As New ArrayList
        For Each h As HandlePoint In m_PointHandles
            If h.IsSelected() Then list.Add(h.GetPoint())
        Next
        Return list
    End Function

End Class

''' <summary>
''' The frame of a graph: a handle on each point, an add-point handle halfway along each arc and
''' one beside each point with at most one arc.
''' </summary>
<Serializable()> _
Public Class GraphSel
    Inherits RectangleSel

    Private ReadOnly m_PointHandles As New List(Of HandlePoint)
    Private ReadOnly m_NewPointHandles As New List(Of HandleNewPoint)

    Public Sub New(ByVal Shape As Shape)
        MyBase.New(Shape)
        Dim gr As Graph = TryCast(Shape, Graph)
        If gr Is Nothing OrElse gr.Points Is Nothing Then Return
        For Each p As PointWrapper In gr.Points
            Dim h As New HandlePoint(Shape, "P", p)
            m_PointHandles.Add(h)
            m_Handles.Add(h)
        Next
        reCreateCreationHandles(gr)
    End Sub

    Public Sub movePoints(ByVal dx As Integer, ByVal dy As Integer)
        For Each h As HandlePoint In m_PointHandles
            If h.IsSelected() Then h.Move(dx, dy)
        Next
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() Then h.Move(dx, dy)
        Next
    End Sub

    Public Sub reCreateCreationHandles(ByVal Graph As Graph)
        Dim dragged As HandleNewPoint = Nothing
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() Then dragged = h Else m_Handles.Remove(h)
        Next
        m_NewPointHandles.Clear()
        If dragged IsNot Nothing Then m_NewPointHandles.Add(dragged)
        If Graph.Arcs IsNot Nothing Then
            For Each a As GraphArc In Graph.Arcs
                If dragged IsNot Nothing AndAlso dragged.getArc() Is a Then Continue For
                Dim h As New HandleNewPoint(Graph, a, Graph.Points.IndexOf(a.Start) + 2)
                m_NewPointHandles.Add(h)
                m_Handles.Add(h)
            Next
        End If
        For Each p As PointWrapper In Graph.Points
            If dragged IsNot Nothing AndAlso dragged.getRealPoint() Is p Then Continue For
            Dim arcs As Integer = 0
            If Graph.Arcs IsNot Nothing Then
                For Each a As GraphArc In Graph.Arcs
                    If a.Start Is p OrElse a.End Is p Then arcs += 1
                Next
            End If
            If arcs <= 1 Then
                Dim h As New HandleNewPoint(Graph, p)
                m_NewPointHandles.Add(h)
                m_Handles.Add(h)
            End If
        Next
    End Sub

    Public Overrides Function IsOver(ByVal px As Integer, ByVal py As Integer) As String
        Dim res As String = MyBase.IsOver(px, py)
        For Each h As Handle In m_Handles
            h.Selected = h Is m_Active AndAlso (res = "P" OrElse res = "NP")
        Next
        Return res
    End Function

    ''' <summary>
    ''' The add-point handle that was dragged away from its place, or Nothing.
    ''' </summary>
    Public Function getNewPointHandle() As HandleNewPoint
        For Each h As HandleNewPoint In m_NewPointHandles
            If h.IsSelected() AndAlso h.Moved() Then Return h
        Next
        Return Nothing
    End Function

    Public Function getIndex() As Integer
        Dim h As HandleNewPoint = getNewPointHandle()
        If h Is Nothing Then Return 0
        Return h.Index
    End Function

    ''' <summary>
    ''' The graph points whose handles are selected.
    ''' </summary>
    Public Function getSelPoints() As ArrayList
        Dim list As New ArrayList
        For Each h As HandlePoint In m_PointHandles
            If h.IsSelected() Then list.Add(h.GetPoint())
        Next
        Return list
    End Function

End Class
