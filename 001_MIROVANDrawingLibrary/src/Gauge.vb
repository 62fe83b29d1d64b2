Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' A dial gauge: a 270 degree scale from MinValue at the lower left to MaxValue at the lower
''' right, coloured ranges as bands between their inner and outer radius, a needle at Value and
''' free captions. The face is drawn in a square that fits the shape's size and then stretched
''' into the shape.
''' </summary>
<Serializable()> _
Public Class Gauge
    Inherits Backshape

    ''' <summary>
    ''' GDI+ measures angles clockwise from the positive x axis with y pointing down, so 135 degrees
    ''' is the lower left and 135 + 270 = 405, which is 45 degrees, is the lower right. The scale
    ''' therefore opens at the bottom.
    ''' </summary>
    Private Const StartAngle As Single = 135.0F
    Private Const SweepAngle As Single = 270.0F

    ''' <summary>
    ''' The default scale runs from 0 to 100. Changing either end does not move an existing Value
    ''' back onto the scale; only the Value setter clamps.
    ''' </summary>
    Private m_MinValue As Single = 0
    Private m_MaxValue As Single = 100
    Private m_Value As Single
    Private m_Ranges As New List(Of GaugeRange)
    Private m_Captions As New List(Of GaugeCaption)

    ''' <summary>
    ''' Raised when Value moves into a range; the argument is that range's index.
    ''' </summary>
    <NonSerialized()> Public Event ValueInRangeChanged As EventHandler(Of ValueInRangeChangedEventArgs)

    ''' <summary>
    ''' The default gauge is 150 by 150. The white BackColor set by Initialize fills the whole face
    ''' in GetImage.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Width = 150
        Height = 150
        Initialize()
        endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Initialize()
        endMoveRedim()
    End Sub

    Private Sub Initialize()
        BackColor = Color.White
    End Sub

    <Category("Gauge"), Description("The Value at the start of the Scale.")> _
    Public Property MinValue() As Single
        Get
            Return m_MinValue
        End Get
        Set(ByVal value As Single)
            m_MinValue = value
            OnChanged()
        End Set
    End Property

    <Category("Gauge"), Description("The Value at the end of the Scale.")> _
    Public Property MaxValue() As Single
        Get
            Return m_MaxValue
        End Get
        Set(ByVal value As Single)
            m_MaxValue = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The needle's value, held to the scale.
    ''' </summary>
    <Category("Gauge"), Description("The Value the Needle points at.")> _
    Public Property Value() As Single
        Get
            Return m_Value
        End Get
        Set(ByVal value As Single)
            ' Value is clamped between the smaller and the larger of the two ends, so a reversed
            ' scale still clamps. Example: with Min 0 and Max 100, setting 130 stores 100, and
            ' with Min 100 and Max 0, setting -5 stores 0.
            value = Math.Max(Math.Min(m_MinValue, m_MaxValue), Math.Min(Math.Max(m_MinValue, m_MaxValue), value))
            ' The range is looked up on the stored value before the new one is written, so the
            ' event fires only on entering a different range. Leaving every range (index -1)
            ' raises nothing.
            Dim oldRange As Integer = RangeIndex(m_Value)
            m_Value = value
            Dim newRange As Integer = RangeIndex(m_Value)
            If newRange >= 0 AndAlso newRange <> oldRange Then
                RaiseEvent ValueInRangeChanged(Me, New ValueInRangeChangedEventArgs(newRange))
            End If
            OnChanged()
        End Set
    End Property

    <Category("Gauge"), Description("The coloured Ranges of the Scale."), TypeConverter(GetType(ElementArrayConverter)), _
     Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Ranges() As List(Of GaugeRange)
        Get
            Return m_Ranges
        End Get
        Set(ByVal value As List(Of GaugeRange))
            m_Ranges = value
            OnChanged()
        End Set
    End Property

    <Category("Gauge"), Description("The Captions on the Gauge face."), TypeConverter(GetType(ElementArrayConverter)), _
     Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Captions() As List(Of GaugeCaption)
        Get
            Return m_Captions
        End Get
        Set(ByVal value As List(Of GaugeCaption))
            m_Captions = value
            OnChanged()
        End Set
    End Property

    <DisplayName("Type"), Description("The Type of Shape."), Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Gauge"
        End Get
    End Property

    ''' <summary>
    ''' The index of the first enabled range that holds v, or -1.
    ''' </summary>
    Private Function RangeIndex(ByVal v As Single) As Integer
        ' Ranges are tested in list order, and the first match wins. With overlapping ranges, a
        ' later range is never reported for values that an earlier one also holds.
        If m_Ranges Is Nothing Then Return -1
        For i As Integer = 0 To m_Ranges.Count - 1
            Dim r As GaugeRange = m_Ranges(i)
            ' Both ends are inclusive. A range whose StartValue is greater than its EndValue can
            ' never match.
            If r IsNot Nothing AndAlso r.Enabled AndAlso v >= r.StartValue AndAlso v <= r.EndValue Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The scale angle in degrees for a value. Example: 0 to 100 puts 50 at 270, straight up.
    ''' </summary>
    Private Function AngleOf(ByVal v As Single) As Single
        ' Values map linearly onto the 270 degree sweep. Example: Min 0, Max 100, v 25 gives 135 +
        ' 270 * 25 / 100 = 202.5 degrees. When Min equals Max, every value sits at the start angle
        ' instead of dividing by zero.
        Dim span As Single = m_MaxValue - m_MinValue
        If span = 0 Then Return StartAngle
        Return StartAngle + SweepAngle * (v - m_MinValue) / span
    End Function

    ''' <summary>
    ''' The face at the shape's size in pixels, on the back colour.
    ''' </summary>
    Public Function GetImage() As Bitmap
        If Not HasSize Then Return Nothing
        Dim bmp As New Bitmap(Width, Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(BackColor)
            ' The dial is sized from the shorter side and centred in the Width by Height bitmap.
            ' Example: 150 by 150 with PenWidth 1 gives radius 75 - 1 = 74. Subtracting the pen
            ' width keeps the stroked arc inside the bitmap.
            Dim side As Single = Math.Min(Width, Height)
            Dim c As New PointF(Width / 2.0F, Height / 2.0F)
            Dim radius As Single = side / 2 - Math.Max(1, PenWidth)

            If m_Ranges IsNot Nothing Then
                For Each r As GaugeRange In m_Ranges
                    If r Is Nothing OrElse Not r.Enabled Then Continue For
                    ' A radius of zero or less picks a default: the outer edge is the scale arc
                    ' and the inner edge is 85% of it, so default bands lie just inside the scale
                    ' line.
                    Dim outer As Single = If(r.OuterRadius > 0, r.OuterRadius, radius)
                    Dim inner As Single = If(r.InnerRadius > 0, r.InnerRadius, radius * 0.85F)
                    Dim a0 As Single = AngleOf(r.StartValue)
                    Dim a1 As Single = AngleOf(r.EndValue)
                    ' Empty bands are skipped, either zero width between the radii or zero sweep
                    ' because both ends map to the same angle.
                    If outer <= inner OrElse a1 = a0 Then Continue For
                    Using band As New GraphicsPath
                        ' The band is a ring segment. It follows the outer arc from a0 to a1,
                        ' comes back along the inner arc from a1 to a0, and CloseFigure joins the
                        ' two ends. A negative sweep from a reversed range still yields the same
                        ' closed shape.
                        band.AddArc(c.X - outer, c.Y - outer, outer * 2, outer * 2, a0, a1 - a0)
                        band.AddArc(c.X - inner, c.Y - inner, inner * 2, inner * 2, a1, a0 - a1)
                        band.CloseFigure()
                        Using b As New SolidBrush(FromArgb(r.Color, r.Alpha))
                            g.FillPath(b, band)
                        End Using
                    End Using
                Next
            End If

            Using p As New Pen(FromArgb(), Math.Max(1, PenWidth))
                g.DrawArc(p, c.X - radius, c.Y - radius, radius * 2, radius * 2, StartAngle, SweepAngle)
                ' Eleven ticks sit every 27 degrees, from i = 0 at the scale start to i = 10 at
                ' the end. Ticks 0, 5 and 10 are long (15% of the radius) and the rest short (8%).
                ' Tick 5 lands at 270 degrees, straight up.
                For i As Integer = 0 To 10
                    Dim a As Double = (StartAngle + SweepAngle * i / 10) * Math.PI / 180
                    Dim tick As Single = If(i Mod 5 = 0, radius * 0.15F, radius * 0.08F)
                    g.DrawLine(p, c.X + CSng(Math.Cos(a)) * radius, c.Y + CSng(Math.Sin(a)) * radius, _
                               c.X + CSng(Math.Cos(a)) * (radius - tick), c.Y + CSng(Math.Sin(a)) * (radius - tick))
                Next
                Dim n As Double = AngleOf(m_Value) * Math.PI / 180
                ' The needle is twice the pen width, at least 2 pixels, and reaches 80% of the
                ' radius. The hub is a disc of 12% of the radius, centred on the pivot so it
                ' covers the needle's base.
                Using needle As New Pen(FromArgb(), Math.Max(2, PenWidth * 2))
                    needle.EndCap = LineCap.Triangle
                    g.DrawLine(needle, c, New PointF(c.X + CSng(Math.Cos(n)) * radius * 0.8F, c.Y + CSng(Math.Sin(n)) * radius * 0.8F))
                End Using
                Using hub As New SolidBrush(FromArgb())
                    g.FillEllipse(hub, c.X - radius * 0.06F, c.Y - radius * 0.06F, radius * 0.12F, radius * 0.12F)
                End Using
            End Using

            If m_Captions IsNot Nothing Then
                For Each cap As GaugeCaption In m_Captions
                    If cap Is Nothing OrElse String.IsNullOrEmpty(cap.Text) Then Continue For
                    ' A caption's own font is cloned so that the Using block disposes only the
                    ' copy, never the font the caption holds. The fallback Arial 8 is created here
                    ' and disposed here too.
                    Using f As Font = If(cap.Font IsNot Nothing, DirectCast(cap.Font.Clone(), Font), New Font("Arial", 8))
                        Using b As New SolidBrush(cap.Color)
                            ' Caption positions are pixel offsets in the bitmap before it is
                            ' scaled. They therefore do not follow the dial when the shape's
                            ' aspect changes.
                            g.DrawString(cap.Text, f, b, cap.Left, cap.Top)
                        End Using
                    End Using
                Next
            End If
        End Using
        Return bmp
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        ' The outline is drawn before the face when it is marked Behind and after it otherwise.
        ' Exactly one of the two calls runs.
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
        Using img As Bitmap = GetImage()
            If img IsNot Nothing Then
                ' The transparent colour is taken from the top-left pixel. That corner lies
                ' outside the dial circle, so it normally holds the BackColor written by Clear,
                ' and every pixel of that colour becomes see-through.
                If Transparent Then img.MakeTransparent(img.GetPixel(0, 0))
                ' The graphics state is saved before the transform is replaced and restored after
                ' drawing, so the shape's transform does not leak into elements drawn later.
                Dim state As GraphicsState = g.Save()
                Using m As Matrix = AddTr(dx, dy, zoom)
                    If m IsNot Nothing Then g.Transform = m
                End Using
                ' The bitmap, rendered at Width by Height, is stretched into the zoomed rectangle
                ' from (X, Y) to (X1, Y1) offset by dx and dy.
                g.DrawImage(img, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                g.Restore(state)
            End If
        End Using
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Same steps as the GDI+ overload, for SvgNet's GDI-style graphics, so the face reaches that
    ''' output as the same bitmap.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
        Using img As Bitmap = GetImage()
            If img IsNot Nothing Then
                If Transparent Then img.MakeTransparent(img.GetPixel(0, 0))
                Dim state As GraphicsState = g.Save()
                Using m As Matrix = AddTr(dx, dy, zoom)
                    If m IsNot Nothing Then g.Transform = m
                End Using
                g.DrawImage(img, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                g.Restore(state)
            End If
        End Using
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Same steps again for SvgNet's SVG graphics. Any change to the drawing order must be made in
    ''' all three overloads.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
        Using img As Bitmap = GetImage()
            If img IsNot Nothing Then
                If Transparent Then img.MakeTransparent(img.GetPixel(0, 0))
                Dim state As GraphicsState = g.Save()
                Using m As Matrix = AddTr(dx, dy, zoom)
                    If m IsNot Nothing Then g.Transform = m
                End Using
                g.DrawImage(img, (X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
                g.Restore(state)
            End If
        End Using
        If m_Outline IsNot Nothing AndAlso Not m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
    End Sub

    Public Overrides Function Copy() As Shape
        ' The copy is made by a serialization round trip, so it gets its own Ranges and Captions
        ' lists rather than sharing them. The event's subscribers are marked NonSerialized and are
        ' not carried over.
        Dim c As Gauge = DirectCast(Shape.Deserialize(Serialize()), Gauge)
        Copy(Me, c)
        Return c
    End Function

    Public Overrides Sub [Select]()
        ' Selecting stores a copy of the current state in Undo, taken before any edits made while
        ' the gauge is selected.
        Undo = Copy()
    End Sub

    Public Overrides Function ToString() As String
        Return ShapeType
    End Function

End Class
