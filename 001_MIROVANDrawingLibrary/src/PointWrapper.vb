Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' A point of a point set or graph, kept relative to its shape's origin. It carries the
''' selection flag that the point handles read, an ID used while copying graphs, and the position
''' at the start of a resize, which Zoom scales from.
''' </summary>
<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class PointWrapper

    Private m_X As Single
    Private m_Y As Single
    Private m_StartX As Single
    Private m_StartY As Single
    <NonSerialized()> Private m_Selected As Boolean
    Private m_ID As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal Point As Point)
        Me.New(CSng(Point.X), CSng(Point.Y))
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        Me.New(CSng(x), CSng(y))
    End Sub

    Public Sub New(ByVal x As Single, ByVal y As Single)
        m_X = x
        m_Y = y
        EndZoom()
    End Sub

    <Category("Point"), Description("The X position relative to the shape.")> _
    Public Property X() As Single
        Get
            Return m_X
        End Get
        Set(ByVal value As Single)
            m_X = value
        End Set
    End Property

    <Category("Point"), Description("The Y position relative to the shape.")> _
    Public Property Y() As Single
        Get
            Return m_Y
        End Get
        Set(ByVal value As Single)
            m_Y = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property Selected() As Boolean
        Get
            Return m_Selected
        End Get
        Set(ByVal value As Boolean)
            m_Selected = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Point() As PointF
        Get
            Return New PointF(m_X, m_Y)
        End Get
    End Property

    ''' <summary>
    ''' A new point at the same place; the selection flag and ID are not copied.
    ''' </summary>
    Public Function Copy() As PointWrapper
        Return New PointWrapper(m_X, m_Y)
    End Function

    ''' <summary>
    ''' Takes the current position as the start of the next resize.
    ''' </summary>
    Public Sub EndZoom()
        m_StartX = m_X
        m_StartY = m_Y
    End Sub

    ''' <summary>
    ''' Scales the start position by the two factors. Example: start (10, 20) with factors 1.5
    ''' and 2 gives (15, 40), however often it is called during one resize.
    ''' </summary>
    Public Sub Zoom(ByVal factorX As Single, ByVal factorY As Single)
        m_X = m_StartX * factorX
        m_Y = m_StartY * factorY
    End Sub

    ''' <summary>
    ''' Turns the point by angle degrees about (centerX, centerY), clockwise on screen as GDI+
    ''' does. Example: (10, 0) about (0, 0) by 90 gives (0, 10).
    ''' </summary>
    Public Sub RotateAt(ByVal centerX As Single, ByVal centerY As Single, ByVal angle As Single)
        Dim rad As Double = angle * Math.PI / 180
        Dim rx As Double = m_X - centerX
        Dim ry As Double = m_Y - centerY
        m_X = CSng(centerX + rx * Math.Cos(rad) - ry * Math.Sin(rad))
        m_Y = CSng(centerY + rx * Math.Sin(rad) + ry * Math.Cos(rad))
        EndZoom()
    End Sub

    ''' <summary>
    ''' Mirrors across the vertical middle of a shape width wide: X becomes width - X.
    ''' </summary>
    Public Sub XMirror(ByVal width As Integer)
        m_X = width - m_X
        EndZoom()
    End Sub

    ''' <summary>
    ''' Mirrors across the horizontal middle of a shape height high: Y becomes height - Y.
    ''' </summary>
    Public Sub YMirror(ByVal height As Integer)
        m_Y = height - m_Y
        EndZoom()
    End Sub

    Public Overrides Function ToString() As String
        Return m_X.ToString() & ", " & m_Y.ToString()
    End Function

End Class
