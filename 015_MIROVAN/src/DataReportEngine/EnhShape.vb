' Draws one shape, chosen by Type, over a Windows Forms control's area, with a fill color,
' gradient, hatch, shadow, border and an optional background image. Each property setter stores
' its value and calls ReDraw, which paints at once on a CreateGraphics surface and then
' invalidates, so OnPaint repaints through ReDraw(Graphics). ReDraw(Graphics) first runs
' UpdateDrawings to rebuild the cached point arrays and regions from the current size, then
' DrawShape picks a fill routine. Each fill routine gets its brush from Gradient.BrushE, passing
' the Hatch, the inner rectangle, the Shadow and a FillColor brush, and then calls DrawBorder.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Namespace DataReportEngine
<System.ComponentModel.ToolboxItem(True), _
    System.ComponentModel.DefaultProperty("Type")> _
Public Class EnhShape

#Region "Private Parts"

    ''' <summary>
    ''' UpdateDrawings recomputes these point arrays and rectangles on every redraw. The right and
    ''' up arrows are not cached and are computed at draw time instead.
    ''' </summary>
    Private DownArrowPts() As Point
    Private LeftArrowPts() As Point
    Private CircleRect As Rectangle
    Private StarPts() As Point
    Private HeartPts() As Point
    Private HeartRect As Rectangle
    ''' <summary>
    ''' Regions hold GDI handles, so UpdateDrawings disposes the old ones before assigning new ones.
    ''' </summary>
    Private OvalRegion As Region
    Private RectRegion As Region
    Private DoBackground As Boolean
    Private _shapes As Shapes
    Private _fillColor As Color
    Private _smoothing As Drawing2D.SmoothingMode
    Private _rotation As Single
    Private _quality As Drawing2D.CompositingQuality
    ''' <summary>
    ''' Despite the F suffix this is an integer Rectangle of (0, 0, Width - 2, Height - 2). A 100 x
    ''' 50 control gives a 98 x 48 area, and every shape and the border are fitted into it.
    ''' </summary>
    Private _clientRectF As Rectangle
    ''' <summary>
    ''' Target rectangle for the background image: it has the control's size and is offset only when
    ''' _Image is set.
    ''' </summary>
    Private _parentRect As Rectangle
    Private _graphics As Graphics
    Private _Image As Image
    ''' <summary>
    ''' Each style object starts as a new instance, so the Styling properties return a usable object
    ''' until a caller assigns Nothing.
    ''' </summary>
    Private WithEvents m_Shadow As New Shadow
    Private WithEvents m_Gradient As New Gradient
    Private WithEvents m_Hatch As New Hatch
    Private WithEvents m_Text As New Text
    Private WithEvents m_Border As New Border

#End Region

#Region "Events"

    Public Event PorpertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

#End Region

#Region "Contructors"

    ''' <summary>
    ''' The order matters. InitializeComponent runs first, then LoadDefaults, whose setters each
    ''' call ReDraw, and finally UpdateDrawings, so the geometry fields reflect the size at the end
    ''' of construction.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        Call InitializeComponent()

        Call LoadDefaults()
        Call UpdateDrawings()

    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property Graphics As Graphics
        Get
            Return _graphics
        End Get
    End Property

    Public ReadOnly Property Image As Image
        Get
            Return _Image
        End Get
    End Property

    ''' <summary>
    ''' This flag only gates drawing. The image comes from BackgroundImage, and nothing is drawn
    ''' unless both are set.
    ''' </summary>
    <DefaultValue(False), _
        Category("Design"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("Enable to Draw a Background Image on the Shape.")> _
    Public Property Background As Boolean
        Get
            Return DoBackground
        End Get
        Set(ByVal value As Boolean)
            DoBackground = value
        End Set
    End Property

    <System.ComponentModel.Category("Design"), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Background Image for the Shape.")> _
    Public Overrides Property BackgroundImage As Image
        Get
            Return MyBase.BackgroundImage
        End Get
        Set(ByVal value As Image)
            MyBase.BackgroundImage = value

            ' The base setter also raises BackgroundImageChanged when the image changes, and
            ' BackgroundImage_Entry redraws on that event as well.
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Description("Specifies whether smoothing (antialiasing) is applied to lines and curves and the edges of filled areas."), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Category("Design")> _
    Public Property Smoothing As Drawing2D.SmoothingMode
        Get
            Return _smoothing
        End Get
        Set(ByVal value As Drawing2D.SmoothingMode)
            _smoothing = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Design"), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Rotation Angle for the Shape."), _
        System.ComponentModel.DisplayName("Rotation")> _
    Public Property Rotation As Single
        Get
            Return _rotation
        End Get
        Set(ByVal value As Single)
            _rotation = value
            Me.ReDraw()
        End Set
    End Property
    <System.ComponentModel.Category("Design"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Shape compositing Quality."), _
        System.ComponentModel.NotifyParentProperty(True)> _
    Public Property Quality As Drawing2D.CompositingQuality
        Get
            Return _quality
        End Get
        Set(ByVal value As Drawing2D.CompositingQuality)
            _quality = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Styling"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Border properties for the Shape."), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Border As Border
        Get
            Return m_Border
        End Get
        Set(ByVal value As Border)
            m_Border = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Styling"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Text properties for the Shape."), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Text As Text
        Get
            Return m_Text
        End Get
        Set(ByVal value As Text)
            m_Text = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Styling"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Gradient properties for the Shape."), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Gradient As Gradient
        Get
            Return m_Gradient
        End Get
        Set(ByVal value As Gradient)
            m_Gradient = value
            Me.ReDraw()
        End Set
    End Property
    <System.ComponentModel.Category("Styling"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Shadow properties for the Shape."), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Shadow As Shadow
        Get
            Return m_Shadow
        End Get
        Set(ByVal value As Shadow)
            m_Shadow = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Styling"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("The Hatch properties for the Shape."), _
        System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)> _
    Public Property Hatch As Hatch
        Get
            Return m_Hatch
        End Get
        Set(ByVal value As Hatch)
            m_Hatch = value
            Me.ReDraw()
        End Set
    End Property

    <System.ComponentModel.Category("Design"), _
        System.ComponentModel.Browsable(True), _
        System.ComponentModel.DefaultValue(0), _
        System.ComponentModel.Description("The Shape Type.")> _
    Public Property Type As Shapes
        Get
            Return _shapes
        End Get
        Set(ByVal value As Shapes)
            _shapes = value
            Me.ReDraw()
        End Set
    End Property
    <System.ComponentModel.Browsable(True), _
        System.ComponentModel.Category("Design"), _
        System.ComponentModel.Description("The Fill Color for the Shape."), _
        System.ComponentModel.DisplayName("Fill Color")> _
    Public Property FillColor As Color
        Get
            Return _fillColor
        End Get
        Set(ByVal value As Color)
            _fillColor = value
            Me.ReDraw()
        End Set
    End Property
#End Region

#Region "Subs"
    ''' <summary>
    ''' Paints through the same path as ReDraw, but on the surface Windows Forms supplies for
    ''' painting.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Call Me.ReDraw(e.Graphics)
    End Sub
    Private Sub BackgroundImage_Entry(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackgroundImageChanged
        Me.ReDraw()
    End Sub
    ''' <summary>
    ''' Each assignment goes through its property setter, so every default here triggers a ReDraw.
    ''' </summary>
    Public Sub LoadDefaults()

        Smoothing = SmoothingMode.HighQuality
        FillColor = Color.Transparent
        Quality = CompositingQuality.HighQuality
        Type = Shapes.Rectangle

    End Sub
    ''' <summary>
    ''' Windows Forms designers call ShouldSerialize plus the property name. Returning False for
    ''' Transparent keeps the LoadDefaults value out of generated code.
    ''' </summary>
    Public Function ShouldSerializeFillColor() As Boolean
        If FillColor <> Color.Transparent Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each channel becomes two hex digits and alpha is dropped. For example, R=255, G=10, B=200
    ''' gives Hex "FF", "A" and "C8", which padding turns into "#FF0AC8".
    ''' </summary>
    Public Shared Function GetHTMLColorString(ByVal Color As System.Drawing.Color) As String
        GetHTMLColorString = "#" & _
            Hex(Color.R).PadLeft(2, "0") & _
            Hex(Color.G).PadLeft(2, "0") & _
            Hex(Color.B).PadLeft(2, "0")
    End Function
    ''' <summary>
    ''' Draws at once on a surface from CreateGraphics and then invalidates. That drawing is not
    ''' retained and is replaced by the next OnPaint.
    ''' </summary>
    Public Sub ReDraw()

        ' This surface is disposed right after drawing, and the following Invalidate schedules the
        ' regular OnPaint.
        Dim RectGraphics As Graphics = Me.CreateGraphics

        Call Me.ReDraw(RectGraphics)

        RectGraphics.Dispose()
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Geometry is rebuilt on every call, so a resize is reflected at the next paint without a
    ''' separate size handler.
    ''' </summary>
    Public Sub ReDraw(ByRef e As Graphics)

        Call UpdateDrawings()
        Call DrawAll(e)

    End Sub
    Private Sub UpdateDrawings()

        Dim ImageX As Integer
        Dim ImageY As Integer

        ' With _Image set, the background rectangle is centered horizontally and bottom-aligned. A
        ' 100 x 60 control and a 40 x 20 image give X = 50 - 20 = 30 and Y = 60 - 20 = 40. CInt
        ' rounds halves to even, so a width of 101 gives 50. Without an image both offsets stay 0.
        If Not _Image Is Nothing Then

            ImageX = CInt(Me.Width / 2) - CInt((_Image.Width / 2))
            ImageY = Me.Height - _Image.Height


        End If

        ' Stroking this rectangle covers x from 0 to Width - 2, which keeps the border's right and
        ' bottom edges inside the control.
        _clientRectF = New Rectangle(0, 0, Me.Width - 2, Me.Height - 2)
        _parentRect = New Rectangle(ImageX, ImageY, Me.Width, Me.Height)
        DownArrowPts = CalcDownArrowPoints(_clientRectF)
        LeftArrowPts = CalcLeftArrowPoints(_clientRectF)

        CircleRect = _clientRectF

        StarPts = CalcStarPoints(_clientRectF)

        HeartPts = CalcHeartPoints(_clientRectF)

        HeartRect = _clientRectF

        ' The ellipse path is needed only to build OvalRegion, so it is disposed as soon as the
        ' region exists.
        Dim OvalPath As New GraphicsPath
        OvalPath.AddEllipse(_clientRectF)
        If OvalRegion IsNot Nothing Then OvalRegion.Dispose()
        If RectRegion IsNot Nothing Then RectRegion.Dispose()
        OvalRegion = New Region(OvalPath)
        RectRegion = New Region(_clientRectF)
        OvalPath.Dispose()

    End Sub
    Private Sub DrawAll(ByRef e As Graphics)
        DrawShape(e)
    End Sub
    Private Sub DrawShape(ByVal e As Graphics)

        ' The background is drawn first so that the shape paints over it.
        If Background AndAlso BackgroundImage IsNot Nothing Then DoBackgroundImage(e)

        ' A Type value with no Case here draws nothing except the optional background.
        Select Case Type
            Case Shapes.DownArrow
                FillDownArrow(e)
            Case Shapes.Ellipse
                FillEllipse(e)
            Case Shapes.Heart
                FillHeartShape(e)
            Case Shapes.LeftArrow
                FillLeftArrow(e)
            Case Shapes.Rectangle
                FillRectangle(e)
            Case Shapes.RightArrow
                FillRightArrow(e)
            Case Shapes.RndRectangle
                FillRoundRectangle(e)
            Case Shapes.Star
                FillStar(e)
            Case Shapes.UpArrow
                FillUpArrow(e)
        End Select

    End Sub

    Private Sub DoBackgroundImage(ByVal e As Graphics)

        ' The image is stretched to _parentRect, which always has the control's full size.
        e.DrawImage(BackgroundImage, _parentRect)

    End Sub

    ' Fill down arrow.
    Private Sub FillDownArrow(ByRef e As Graphics)

        ' These settings are applied to the caller's Graphics and stay set on it after the method
        ' returns.
        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            ' Both brushes are disposed when the Using block ends. FillBrush is passed into
            ' Gradient.BrushE, which produces the brush actually used for the polygon.
            Using FillBrush As New SolidBrush(FillColor), ShapeBrush As Brush = Gradient.BrushE(Hatch, _clientRectF, Shadow, FillBrush)
                .FillPolygon(ShapeBrush, DownArrowPts)
            End Using
        End With
        DrawBorder(e)

    End Sub


    ' Fill Right Arrow
    Private Sub FillRightArrow(ByRef e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            ' The right-arrow points are computed on each draw instead of being read from a cached
            ' array.
            .FillPolygon(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), CalcRightArrowPoints(_clientRectF))
        End With
        DrawBorder(e)

    End Sub

    ' Fill Up Arrow
    Private Sub FillUpArrow(ByRef e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            .FillPolygon(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), CalcUpArrowPoints(_clientRectF))
        End With
        DrawBorder(e)

    End Sub

    ' Fill Left Arrow
    Private Sub FillLeftArrow(ByRef e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            .FillPolygon(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), LeftArrowPts)
        End With
        DrawBorder(e)

    End Sub

    ' Fill Ellipse
    Private Sub FillEllipse(ByVal e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            ' The ellipse and rectangle fill the regions prebuilt in UpdateDrawings rather than a
            ' path.
            .FillRegion(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), OvalRegion)
        End With
        DrawBorder(e)

    End Sub

    ' Fill Rectangle
    Private Sub FillRectangle(ByVal e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            .FillRegion(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), RectRegion)
        End With
        DrawBorder(e)

    End Sub

    ' Fill rounded rectangle
    Private Sub FillRoundRectangle(ByVal e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            ' The rounded path is filled and then outlined with the border's color and width on
            ' every draw, whatever Border.StyleDataBase says. DrawBorder may still add the square
            ' outline afterwards.
            Using RoundPath As GraphicsPath = CalcRoundRectPath(CircleRect), OutlinePen As New Pen(Border.ColorBase, Border.WidthBase)
                .FillPath(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), RoundPath)
                .DrawPath(OutlinePen, RoundPath)
            End Using
        End With
        DrawBorder(e)

    End Sub

    ' Fill star.
    Private Sub FillStar(ByVal e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            .FillPolygon(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), StarPts)
        End With
        DrawBorder(e)

    End Sub

    ' Fill Heart
    Private Sub FillHeartShape(ByVal e As Graphics)

        With e
            .SmoothingMode = Smoothing
            .CompositingQuality = Quality
            .FillPolygon(Gradient.BrushE(Hatch, _clientRectF, Shadow, New SolidBrush(FillColor)), HeartPts)
        End With
        DrawBorder(e)

    End Sub

    ' Draw border.
    Private Sub DrawBorder(ByVal e As Graphics)

        ' The outline is the rectangle _clientRectF for every shape type, not the shape's own
        ' edge.
        If Border.StyleDataBase Then
            Dim pen As New Pen(Border.ColorBase, Border.WidthBase)
            e.DrawRectangle(pen, _clientRectF)
            pen.Dispose()
        End If

    End Sub

    ' Creates points to draw the down arrow with.
    Private Function CalcDownArrowPoints(ByVal e As Rectangle) As Point()

        ' Uses w = Width - 1 and h = Height - 1 with integer division, multiplying before dividing
        ' to keep precision. For a 98 x 48 rectangle (w = 97, h = 47) the nine points are (0,0),
        ' (32,0), (32,23), (0,23), (48,47), (97,23), (64,23), (64,0), (97,0), with the tip at
        ' (48,47).
        With e
            Dim pts As Point() = _
                {New Point(0, 0), New Point((.Width - 1) \ 3, 0), _
                 New Point((.Width - 1) \ 3, (.Height - 1) \ 2), New Point(0, (.Height - 1) \ 2), _
                 New Point((.Width - 1) \ 2, .Height - 1), New Point(.Width - 1, (.Height - 1) \ 2), _
                 New Point((.Width - 1) * 2 \ 3, (.Height - 1) \ 2), _
                 New Point((.Width - 1) * 2 \ 3, 0), New Point(.Width - 1, 0)}

            Return pts
        End With


    End Function

    ' Creates points to draw the left arrow with.
    Private Function CalcLeftArrowPoints(ByVal e As Rectangle) As Point()

        With e
            ' The tip is at the left middle, the head reaches to half the width, and the shaft
            ' lies between one and two thirds of the height. For 98 x 48 the points are (0,23),
            ' (48,0), (48,15), (97,15), (97,31), (48,31), (48,47).
            Dim pts As Point() = _
             {New Point(0, (.Height - 1) \ 2), New Point((.Width - 1) \ 2, 0), _
              New Point((.Width - 1) \ 2, (.Height - 1) \ 3), New Point(.Width - 1, (.Height - 1) \ 3), _
              New Point(.Width - 1, (.Height - 1) * 2 \ 3), New Point((.Width - 1) \ 2, (.Height - 1) * 2 \ 3), _
              New Point((.Width - 1) \ 2, .Height - 1)}

            Return pts
        End With

    End Function

    ' Creates points to draw the up arrow with.
    Private Function CalcUpArrowPoints(ByVal e As Rectangle) As Point()

        With e
            ' Built like the down arrow but pointing up. The tip is at (w \ 2, 0), the head's base
            ' is at h * 2 \ 3, and the outer points lie on the bottom edge y = h.
            Dim pts As Point() = _
               {New Point(0, (.Height - 1)), New Point((.Width - 1) \ 3, (.Height - 1)), _
                New Point((.Width - 1) \ 3, (.Height - 1) * 2 \ 3), New Point(0, (.Height - 1) * 2 \ 3), _
                New Point((.Width - 1) \ 2, 0), New Point(.Width - 1, (.Height - 1) * 2 \ 3), _
                New Point((.Width - 1) * 2 \ 3, (.Height - 1) * 2 \ 3), _
                New Point((.Width - 1) * 2 \ 3, (.Height - 1)), New Point(.Width - 1, (.Height - 1))}

            Return pts
        End With

    End Function

    ' Creates points to draw the right arrow with.
    Private Function CalcRightArrowPoints(ByVal e As Rectangle) As Point()

        With e
            ' Horizontal counterpart of the left arrow: the tip is at (w, h \ 2), the head starts
            ' at half the width, and the shaft lies between h \ 3 and h * 2 \ 3.
            Dim pts As Point() = _
                {New Point(0, (.Height - 1) \ 3), New Point((.Width - 1) \ 2, (.Height - 1) \ 3), _
                 New Point((.Width - 1) \ 2, 0), New Point(.Width - 1, _
                 (.Height - 1) \ 2), New Point((.Width - 1) \ 2, .Height - 1), _
                  New Point((.Width - 1) \ 2, (.Height - 1) * 2 \ 3), New Point(0, (.Height - 1) * 2 \ 3)}

            Return pts
        End With

    End Function

    ' Sets up and returns the round rectangle path.
    Private Function CalcRoundRectPath(ByVal e As Rectangle) As GraphicsPath

        ' Corners are arcs in fixed 10 x 10 boxes, so the corner radius is 5 pixels at any size.
        ' GraphicsPath joins each added line or arc to the previous segment's end with a straight
        ' line, which bridges the small gaps between line ends and arc starts. CloseFigure joins
        ' the last arc back to the first line.
        Dim pth As New GraphicsPath
        With e
            pth.AddLine(.X + 5, .Y, .X + .Width - 1 - 10, .Y)
            pth.AddArc(.X + .Width - 1 - 10, .Y, 10, 10, 270, 90)
            pth.AddLine(.X + .Width - 1, .Y + 5, .X + .Width - 1, .Y + .Height - 1 - 10)
            pth.AddArc(.X + .Width - 1 - 10, .Y + .Height - 1 - 10, 10, 10, 0, 90)
            pth.AddLine(.X + .Width - 1 - 10, _
                .Y + .Height - 1, .X + 5, .Y + .Height - 1)
            pth.AddArc(.X, .Y + .Height - 1 - 10, 10, 10, 90, 90)
            pth.AddLine(.X, .Y + .Height - 1 - 10, .X, .Y + 5)
            pth.AddArc(.X, .Y, 10, 10, 180, 90)
            pth.CloseFigure()

        End With

        Return pth

    End Function

    ' Creates points to draw the star with.
    Private Function CalcStarPoints(ByVal e As Rectangle) As Point()

        With e
            ' Ten points alternate between outer tips and inner corners, starting at the top tip
            ' (w \ 2, 0). For w = 97 the second point's X is 97 * 13 \ 50 = 25.
            Dim pts As Point() = _
               {New Point((.Width - 1) \ 2, _
                             0), New Point((.Width - 1) * 13 \ 50, (.Height - 1) * 3 \ 10), New Point(0, (.Height - 1) * 37 \ 100), _
                             New Point((.Width - 1) * 17 \ 50, (.Height - 1) * 11 \ 20), _
                             New Point((.Width - 1) \ 5, .Height - 1), _
                             New Point((.Width - 1) \ 2, (.Height - 1) * 4 \ 5), _
                             New Point((.Width - 1) * 4 \ 5, .Height - 1), _
                             New Point((.Width - 1) * 33 \ 50, (.Height - 1) * 11 \ 20), _
                             New Point(.Width - 1, (.Height - 1) * 37 \ 100), _
                             New Point((.Width - 1) * 37 \ 50, (.Height - 1) * 3 \ 10)}

            Return pts
        End With

    End Function

    ' Creates points to draw the heart with.
    Private Function CalcHeartPoints(ByVal e As Rectangle) As Point()

        With e
            ' Eleven points. The polygon starts and ends on the center line x = w \ 2, at h \ 3
            ' and at h * 14 \ 15. The bottom point is (w \ 2, h), and the two top lobes reach y =
            ' 0 at w * 2 \ 20 and w * 18 \ 20.
            Dim pts As Point() = _
                {New Point((.Width - 1) \ 2, _
                           (.Height - 1) \ 3), New Point((.Width - 1) * 4 \ 14, (.Height - 1) * 14 \ 15), _
                           New Point((.Width - 1) \ 2, _
                                     (.Height - 1)), New Point((.Width - 1) * 64 \ 68, (.Height - 1) * 9 \ 12), New Point((.Width - 1), _
                                                               (.Height - 1) \ 4), New Point((.Width - 1) * 18 \ 20, _
                                                                                             0), New Point((.Width - 1) \ 2, (.Height - 1) * 3 \ 12), New Point((.Width - 1) * 2 \ 20, 0), New _
                                                                                             Point((.Width - 1) * 4 \ 68, (.Height - 1) * 8 \ 40), New Point(0, (.Height - 1) \ 4), New Point((.Width - 1) \ 2, (.Height - 1) * 14 \ 15)}

            Return pts
        End With

    End Function

#End Region

End Class
End Namespace
