Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' A small square that a selection frame shows on its shape. op names what dragging it does:
''' the eight resize directions "NW" to "W", "ROT" to rotate, "P" to move a point and "NP" to
''' add a point. The handle is a shape itself, so it moves with Move and keeps its start corners.
''' </summary>
<Serializable()> _
Public MustInherit Class Handle
    Inherits Shape

    Protected op As String = String.Empty
    Protected Shape As Shape
    Private m_FillColor As Color = Color.Black

    ''' <summary>
    ''' Places the handle at once through RePosition.
    ''' </summary>
    Public Sub New(ByVal Shape As Shape, ByVal o As String)
        Me.New(Shape)
        op = o
        RePosition(Shape)
        endMoveRedim()
    End Sub

    ''' <summary>
    ''' Only keeps the shape; a derived class that needs its own data before placing calls
    ''' RePosition itself.
    ''' </summary>
    Public Sub New(ByVal Shape As Shape)
        MyBase.New()
        Me.Shape = Shape
        Selected = False
    End Sub

    Public Property FillColor() As Color
        Get
            Return m_FillColor
        End Get
        Set(ByVal value As Color)
            m_FillColor = value
        End Set
    End Property

    Public ReadOnly Property Operation() As String
        Get
            Return op
        End Get
    End Property

    ''' <summary>
    ''' Puts the handle where it belongs on the given shape.
    ''' </summary>
    Public MustOverride Sub RePosition(ByVal Shape As Shape)

    Public Overridable Function IsSelected() As Boolean
        Return Selected
    End Function

    ''' <summary>
    ''' The handle is hit within its square, widened by one pixel for the mouse.
    ''' </summary>
    Public Function IsOver(ByVal px As Integer, ByVal py As Integer) As Boolean
        Return px >= X - 1 AndAlso px <= X1 + 1 AndAlso py >= Y - 1 AndAlso py <= Y1 + 1
    End Function

    ''' <summary>
    ''' True once the handle has been dragged away from where the last drag began.
    ''' </summary>
    Public Function Moved() As Boolean
        Return X <> startX OrElse Y <> startY
    End Function

End Class

''' <summary>
''' The rotation handle: a round knob 15 pixels above the middle of the shape's top edge.
''' </summary>
<Serializable()> _
Public Class HandleRot
    Inherits Handle

    Public Sub New(ByVal Shape As Shape)
        MyBase.New(Shape, "ROT")
        FillColor = Color.Green
    End Sub

    Public Overrides Sub RePosition(ByVal Shape As Shape)
        X = CInt(Shape.getX() - 3 + (Shape.getX1() - Shape.getX()) / 2)
        Y = Shape.getY() - 18
        X1 = X + 7
        Y1 = Y + 7
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using b As New SolidBrush(FromArgb(FillColor, 120))
            Using p As New Pen(Color.White)
                g.FillEllipse(b, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                g.DrawEllipse(p, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
            End Using
        End Using
    End Sub

End Class

''' <summary>
''' A handle that adds a point where it is dropped. On a point set it sits halfway between two
''' neighbouring points and Index tells where the new point goes (one-based); on a graph it sits
''' halfway along an arc, or 10 pixels right of a point that has at most one arc.
''' </summary>
<Serializable()> _
Public Class HandleNewPoint
    Inherits Handle

    Private m_Arc As GraphArc
    Private m_RealPoint As PointWrapper
    Private m_From As PointWrapper
    Private m_To As PointWrapper
    Private m_Index As Integer

    ''' <summary>
    ''' Between two points of a point set; index is the one-based place of the new point.
    ''' </summary>
    Public Sub New(ByVal Shape As Shape, ByVal fromPoint As PointWrapper, ByVal toPoint As PointWrapper, ByVal index As Integer)
        MyBase.New(Shape)
        op = "NP"
        FillColor = Color.Orange
        m_From = fromPoint
        m_To = toPoint
        m_Index = index
        RePosition(Shape)
        endMoveRedim()
    End Sub

    ''' <summary>
    ''' On the middle of a graph arc.
    ''' </summary>
    Public Sub New(ByVal Shape As Shape, ByVal arc As GraphArc, ByVal index As Integer)
        Me.New(Shape, arc.Start, arc.End, index)
        m_Arc = arc
    End Sub

    ''' <summary>
    ''' Beside a graph point, to grow a new arc from it.
    ''' </summary>
    Public Sub New(ByVal Shape As Shape, ByVal realPoint As PointWrapper)
        MyBase.New(Shape)
        op = "NP"
        FillColor = Color.Orange
        m_RealPoint = realPoint
        RePosition(Shape)
        endMoveRedim()
    End Sub

    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index
        End Get
    End Property

    Public Overrides Sub RePosition(ByVal Shape As Shape)
        Dim px, py As Single
        If m_RealPoint IsNot Nothing Then
            px = m_RealPoint.X + 10
            py = m_RealPoint.Y
        ElseIf m_From IsNot Nothing AndAlso m_To IsNot Nothing Then
            px = (m_From.X + m_To.X) / 2
            py = (m_From.Y + m_To.Y) / 2
        End If
        X = CInt(px + Shape.getX() - 2)
        Y = CInt(py + Shape.getY() - 2)
        X1 = X + 5
        Y1 = Y + 5
    End Sub

    ''' <summary>
    ''' The new point at the handle's present place, relative to the shape.
    ''' </summary>
    Public Function getPoint() As PointWrapper
        Return New PointWrapper(CSng(X + 2 - Shape.getX()), CSng(Y + 2 - Shape.getY()))
    End Function

    Public Function getArc() As GraphArc
        Return m_Arc
    End Function

    Public Function getRealPoint() As PointWrapper
        Return m_RealPoint
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using b As New SolidBrush(FromArgb(FillColor, 120))
            Using p As New Pen(Color.White)
                g.FillEllipse(b, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                g.DrawEllipse(p, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
            End Using
        End Using
    End Sub

End Class
