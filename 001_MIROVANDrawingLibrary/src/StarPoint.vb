' A Star whose point count and skip are editable properties. Setting Number or Skip only raises
' OnChanged; the points are rebuilt lazily on the next Draw, whether the target is GDI+ Graphics,
' SvgNet GdiGraphics or SvgGraphics. Each Draw compares Number and Skip with CurrentPoints and
' CurrentSkip, the values of the last rebuild, then hands off to the base Draw. Every overload
' catches and discards any exception, so a failure ends that call without further drawing.
Imports System.Drawing
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel

<Serializable()> _
Public Class StarPoint
    Inherits Star
    ''' <summary>
    ''' Both start at 0, so the first Draw of a new object always rebuilds. This replaces both the
    ''' default star built by Star's constructor and any points passed to the list constructors.
    ''' </summary>
    Private CurrentPoints As Integer
    Private CurrentSkip As Integer
    Public Sub New()
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As ArrayList)
        MyBase.New(x, y, x1, y1, Points)
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal Points As List(Of PointWrapper))
        MyBase.New(x, y, x1, y1, Points)
    End Sub
    ''' <summary>
    ''' These defaults match the 5 points and skip of 2 that Star.Create uses.
    ''' </summary>
    Private m_Number As Integer = 5
    <Category("Star")> _
    <Description("The Number of the Points on the Star.")> _
    Public Property Number() As Integer
        Get
            Return m_Number
        End Get
        Set(ByVal value As Integer)
            m_Number = value
            OnChanged()
        End Set
    End Property
    Private m_Skip As Integer = 2
    <Category("Star")> _
    <Description("The Skip on the Star.")> _
    Public Property Skip() As Integer
        Get
            Return m_Skip
        End Get
        Set(ByVal value As Integer)
            m_Skip = value
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' CurrentPoints and CurrentSkip are copied too, so the copy keeps the copied points instead of
    ''' rebuilding on its first Draw.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim elem As New StarPoint(X, Y, X1, Y1, CopyPoints)
        Copy(Me, elem)
        elem.Closed = Closed
        elem.Curved = Curved
        elem.Number = Number
        elem.Skip = Skip
        elem.CurrentPoints = CurrentPoints
        elem.CurrentSkip = CurrentSkip
        Return elem
    End Function
    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Try
            ' Rebuild only when Number or Skip differs from the last build. The points are relative
            ' to the shape position X, Y, so the rectangle origin is 0, 0.
            If CurrentPoints <> Number OrElse CurrentSkip <> Skip Then
                Dim StarPoints() As PointF = Me.Create(-Math.PI / 2, Number, Skip, New RectangleF(0, 0, Width, Height))
                Points.Clear()
                For Each p As PointF In StarPoints
                    Points.Add(New PointWrapper(Point.Round(p)))
                Next
                ' Recording the built values lets later draws reuse the points until Number or
                ' Skip changes.
                CurrentPoints = Number
                CurrentSkip = Skip
            End If
            MyBase.Draw(g, dx, dy, zoom)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same lazy rebuild as the Graphics overload, for an SvgNet GdiGraphics target.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Try
            If CurrentPoints <> Number OrElse CurrentSkip <> Skip Then
                Dim StarPoints() As PointF = Me.Create(-Math.PI / 2, Number, Skip, New RectangleF(0, 0, Width, Height))
                Points.Clear()
                For Each p As PointF In StarPoints
                    Points.Add(New PointWrapper(Point.Round(p)))
                Next
                CurrentPoints = Number
                CurrentSkip = Skip
            End If
            MyBase.Draw(g, dx, dy, zoom)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same again, for an SvgNet SvgGraphics target.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Try
            If CurrentPoints <> Number OrElse CurrentSkip <> Skip Then
                Dim StarPoints() As PointF = Me.Create(-Math.PI / 2, Number, Skip, New RectangleF(0, 0, Width, Height))
                Points.Clear()
                For Each p As PointF In StarPoints
                    Points.Add(New PointWrapper(Point.Round(p)))
                Next
                CurrentPoints = Number
                CurrentSkip = Skip
            End If
            MyBase.Draw(g, dx, dy, zoom)
        Catch ex As Exception
        End Try
    End Sub
End Class
