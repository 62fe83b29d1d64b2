' Stand-in for the Visual Basic Power Packs shapes (Microsoft.VisualBasic.PowerPacks), which can't
' be had here. A ShapeContainer is a transparent control that draws the shapes added to it; a
' LineShape draws a line from (X1, Y1) to (X2, Y2) in its border colour and raises Paint after.
' Only the members the designers and forms use are here.
Imports System.ComponentModel

Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _parent As ShapeContainer
        Private _visible As Boolean = True

        Public Event Paint As PaintEventHandler

        Public Property Name As String

        Public Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
            Set(value As ShapeContainer)
                If _parent Is value Then Return
                If _parent IsNot Nothing Then _parent.Shapes.Remove(Me)
                _parent = value
                If value IsNot Nothing AndAlso Not value.Shapes.Contains(Me) Then value.Shapes.Add(Me)
                Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Asks the container to draw again.</summary>
        Public Sub Invalidate()
            If _parent IsNot Nothing Then _parent.Invalidate()
        End Sub

        Friend Sub DrawOn(e As PaintEventArgs)
            If Not _visible Then Return
            Draw(e.Graphics)
            RaiseEvent Paint(Me, e)
        End Sub

        Protected MustOverride Sub Draw(g As Graphics)

    End Class

    ''' <summary>A straight line between two points of its container.</summary>
    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1

        Public Sub New()
        End Sub

        Public Sub New(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            _x1 = x1 : _y1 = y1 : _x2 = x2 : _y2 = y2
        End Sub

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value : Invalidate()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value : Invalidate()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value : Invalidate()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value : Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub Draw(g As Graphics)
            Using pen As New Pen(_borderColor, _borderWidth)
                g.DrawLine(pen, _x1, _y1, _x2, _y2)
            End Using
        End Sub

    End Class

    ''' <summary>The shapes of one container, in drawing order.</summary>
    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Public Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As Shape = Me(index)
            MyBase.RemoveItem(index)
            If item.Parent Is _owner Then item.Parent = Nothing
        End Sub

    End Class

    ''' <summary>
    ''' Transparent control that draws its shapes over the background of the control that holds it.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In _shapes
                s.DrawOn(e)
            Next
        End Sub

    End Class

End Namespace
