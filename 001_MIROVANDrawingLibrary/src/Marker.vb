Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' A clock tick: a mark at Angle degrees (90 at the top, counter-clockwise) on the rim of the
''' element's radius, reaching inwards RelativeLength of the clock's radius. Regular draws a line
''' Width wide, Ring a small circle and Triangle a wedge pointing at the centre.
''' </summary>
<Serializable()> _
Public Class Marker
    Inherits ClockElement

    ''' <summary>
    ''' Not serialized, so after deserialization the path is Nothing; UpdateBasePath and Paint
    ''' create it again when needed.
    ''' </summary>
    <NonSerialized()> Private _basePath As GraphicsPath
    ''' <summary>
    ''' Makes sure the path is disposed at most once.
    ''' </summary>
    <NonSerialized()> Private _disposedValue As Boolean
    ''' <summary>
    ''' Pen width for the Regular and Ring styles; Paint draws with at least 1, and the Triangle
    ''' style, being filled, does not use it.
    ''' </summary>
    Private _width As Single
    ''' <summary>
    ''' Fraction of ClockRadius; only the property setter checks the 0 to 1 range, the constructor
    ''' stores the value as given.
    ''' </summary>
    Private _relativeLength As Single
    Private _style As MarkerStyle

    ''' <summary>
    ''' Example: clock radius 100, relative radius 1, angle 90 and relative length 0.06 give a
    ''' tick from 6 pixels inside the rim to the rim, straight up.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal clockRadius As Single, ByVal relativeRadius As Single, ByVal angle As Single, _
                   ByVal col As Color, ByVal width As Single, ByVal relativeLength As Single, Optional ByVal visible As Boolean = True)
        MyBase.New(name, angle, col, visible, relativeRadius, clockRadius, Nothing)
        _width = width
        _relativeLength = relativeLength
        _style = MarkerStyle.Regular
        ' The path starts empty and is built later, either when a property changes or when Paint
        ' finds it has no points.
        _basePath = New GraphicsPath()
    End Sub

    <Category("Appearance"), Description("Indicates the element's width.")> _
    Public Property Width() As Single
        Get
            Return _width
        End Get
        Set(ByVal value As Single)
            ' The path is rebuilt and the event raised only on a real change.
            If _width <> value Then
                _width = value
                UpdateBasePath()
                OnPropertyChanged(New PropertyChangedEventArgs("Width"))
            End If
        End Set
    End Property

    <Category("Layout"), TypeConverter(GetType(PercentageConverter)), Description("Indicates the element's length relative to the clock's radius.")> _
    Public Property RelativeLength() As Single
        Get
            Return _relativeLength
        End Get
        Set(ByVal value As Single)
            ' The range check comes before the change test, so 1.2 throws; 0 is accepted but then
            ' yields an empty path.
            If value < 0.0F OrElse value > 1.0F Then
                Throw New ArgumentOutOfRangeException("relativeLength", value, "The value should be in the range 0% to 100%.")
            End If
            If _relativeLength <> value Then
                _relativeLength = value
                UpdateBasePath()
                OnPropertyChanged(New PropertyChangedEventArgs("RelativeLength"))
            End If
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(MarkerStyle), "Regular"), Description("Indicates the element's style.")> _
    Public Property Style() As MarkerStyle
        Get
            Return _style
        End Get
        Set(ByVal value As MarkerStyle)
            If _style <> value Then
                _style = value
                UpdateBasePath()
                OnPropertyChanged(New PropertyChangedEventArgs("Style"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the tick's outline from the present radius, angle, length and style.
    ''' </summary>
    Protected Friend Sub UpdateBasePath()
        If _basePath Is Nothing Then _basePath = New GraphicsPath()
        _basePath.Reset()
        ' The length comes from ClockRadius while the position comes from Radius, so a tick can
        ' sit inside the rim yet keep the clock-relative length.
        Dim length As Single = ClockRadius * _relativeLength
        ' With no radius or no length the path is left empty, and Paint then rebuilds it on every
        ' call and draws nothing.
        If Radius <= 0 OrElse length <= 0 Then Return
        ' Degrees to radians: 90 becomes π/2.
        Dim rad As Double = Angle * Math.PI / 180
        Dim outer As PointF = ClockCtl.GetPoint(PivotalPoint, rad, Radius)
        ' Both ends lie on the same ray from the pivot: with Radius 100 and length 6, outer is 100
        ' out and inner 94 out.
        Dim inner As PointF = ClockCtl.GetPoint(PivotalPoint, rad, Radius - length)
        Select Case _style
            Case MarkerStyle.Ring
                Dim middle As PointF = ClockCtl.GetPoint(PivotalPoint, rad, Radius - length / 2)
                ' A circle whose diameter is the tick length, centred halfway along it: length 6
                ' gives a 6-pixel circle centred 3 inside the rim.
                _basePath.AddEllipse(middle.X - length / 2, middle.Y - length / 2, length, length)
            Case MarkerStyle.Triangle
                ' Measured from PointF.Empty, this is an offset perpendicular to the ray, half the
                ' length long; adding and subtracting it at the outer point gives a base as wide
                ' as the tick is long, with the apex at the inner point.
                Dim side As PointF = ClockCtl.GetPoint(PointF.Empty, rad + Math.PI / 2, length / 2)
                _basePath.AddPolygon(New PointF() {inner, New PointF(outer.X + side.X, outer.Y + side.Y), New PointF(outer.X - side.X, outer.Y - side.Y)})
            Case Else
                ' Regular, and any other style, is a straight line along the ray.
                _basePath.AddLine(inner, outer)
        End Select
    End Sub

    Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
        If Not Visible Then Return
        ' Builds the path lazily, for example after deserialization.
        If _basePath Is Nothing OrElse _basePath.PointCount = 0 Then UpdateBasePath()
        Using ce As New ClockPaintEventArgs(e.Graphics, e.ClipRectangle)
            ' Handlers may set ce.Brush, which then takes the place of Color for both the fill and
            ' the pen.
            OnElementPainting(ce)
            ce.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            If _style = MarkerStyle.Triangle Then
                If ce.Brush IsNot Nothing Then
                    ce.Graphics.FillPath(ce.Brush, _basePath)
                Else
                    Using b As New SolidBrush(Color)
                        ce.Graphics.FillPath(b, _basePath)
                    End Using
                End If
            Else
                ' The pen is never thinner than one unit, so a width of 0.3 draws as 1.
                Using p As Pen = If(ce.Brush IsNot Nothing, New Pen(ce.Brush, Math.Max(1.0F, _width)), New Pen(Color, Math.Max(1.0F, _width)))
                    ce.Graphics.DrawPath(p, _basePath)
                End Using
            End If
        End Using
        ' The painted notification receives the original arguments, not ce.
        OnElementPainted(e)
    End Sub

    Protected Overrides Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        ' A new radius moves the tick, so the path is rebuilt before the base class raises the
        ' event.
        If e.PropertyName = "RelativeRadius" OrElse e.PropertyName = "ClockRadius" Then UpdateBasePath()
        MyBase.OnPropertyChanged(e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The path is released only on an explicit dispose and only the first time; the flag is
        ' set either way.
        If Not _disposedValue AndAlso disposing AndAlso _basePath IsNot Nothing Then _basePath.Dispose()
        _disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

End Class
