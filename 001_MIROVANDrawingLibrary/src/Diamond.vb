' Draws a diamond whose outline joins the four edge midpoints of its bounding box; GetPoints
' builds those vertices and scales them by the zoom factor. AddGp adds that polygon to a path the
' caller supplies. Three DrawShadow overloads paint the shadow with the same logic for a Graphics,
' a GdiGraphics or an SvgGraphics target. Each one shifts the polygon by the shadow offset, passes
' it through AddTr and a translation matrix, and fills it with a solid, linear-gradient or
' path-gradient brush chosen by the shadow's gradient settings. The SvgNet imports and the two
' extra overloads are compiled only when TARGET is not COMPACT.
#If TARGET <> "COMPACT" Then
Imports SvgNet 
Imports SvgNet.SvgGdi
#End If
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.ComponentModel

''' <summary>
''' Marked serializable so a Diamond can go through .NET runtime serialization; any field added to
''' this class must itself be serializable or marked NonSerialized.
''' </summary>
<Serializable()>
Public Class Diamond
     Inherits FillShape

    ''' <summary>
    ''' The parameterless constructor leaves the bounds to the base defaults and still calls
    ''' endMoveRedim, so both constructors end with the same call.
    ''' </summary>
    Public Sub New()
        Me.endMoveRedim()
    End Sub

    ''' <summary>
    ''' VB requires MyBase.New to be the first statement, so endMoveRedim always runs after the two
    ''' corners have been passed to the base.
    ''' </summary>
    Public Sub New(ByVal X As Integer, ByVal Y As Integer, ByVal X1 As Integer, ByVal Y1 As Integer)
        MyBase.New(X, Y, X1, Y1)
        Me.endMoveRedim()

    End Sub

    ''' <summary>
    ''' The attributes supply the description, category and label shown in a PropertyGrid; the value
    ''' is a fixed name that ToString also returns.
    ''' </summary>
    <Description("The Type of Shape."), Category("Shape"), DisplayName("Type")> Public Overrides ReadOnly Property ShapeType As String
        Get
            Return "Diamond"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new Diamond over the same corners, so its constructor's endMoveRedim call runs on
    ''' those bounds, then passes source and clone to the two-argument Copy overload.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim Elipse As New Diamond(X, Y, X1, Y1)
        Copy(Me, Elipse)
        Return Elipse
    End Function

    Public Overrides Sub [Select]()
        ' Undo holds a clone made at the moment of selection, created with New inside Copy; each
        ' further call to Select overwrites it.
        Undo = Copy()
    End Sub

    ''' <summary>
    ''' Only zoom affects the vertices added here; the four points from GetPoints are appended as
    ''' one closed polygon figure to the caller's path.
    ''' </summary>
    Public Overrides Sub AddGp(ByVal gp As System.Drawing.Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim pts() As Point = GetPoints(zoom)
        gp.AddPolygon(pts)
    End Sub

    
    ''' <summary>
    ''' Paints only when Shadow.Offset is non-empty; with an empty offset nothing is drawn, even if
    ''' a gradient is configured. The polygon is placed in two stages: first the vertex array is
    ''' shifted by the zoom-scaled offset, then the path goes through AddTr and a matrix translated
    ''' by the unscaled offset.
    ''' </summary>
    Protected Overrides Sub DrawShadow(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim pts() As Point = GetPoints(zoom)
        If (Not Me.Shadow.Offset.IsEmpty) Then
            ' BottomLeft and BottomRight both pass the positive offset, and TopLeft and TopRight
            ' the negated one; any other position leaves the points unshifted. Example: offset (4,
            ' 6) at zoom 2 passes (8, 12) for a bottom position and (-8, -12) for a top one.
            Select Case Shadow.Postion
                Case Shadow.ShadowPositions.BottomLeft
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.BottomRight
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopLeft
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopRight
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
            End Select
            ' width and height are used only by the linear-gradient rectangles; the path-gradient
            ' brush takes its extent from the path itself.
            Dim width As Single
            Dim height As Single
            ' The Using blocks dispose the path, matrix and brushes even when a fill throws.
            Using gp As New GraphicsPath
                gp.AddPolygon(pts)
                Using Mt As New Matrix
                    ' AddTr gets the already shifted path before the shadow matrix is applied, so
                    ' the matrix translation comes after whatever AddTr does.
                    AddTr(gp, dx, dy, zoom)
                    ' This translation uses the raw offset, not multiplied by zoom, and pairs its
                    ' signs differently from the Offset step: BottomLeft and TopLeft move by (-X,
                    ' +Y), and BottomRight and TopRight by (+X, -Y).
                    Select Case Shadow.Postion
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                    End Select
                    ' Transform rewrites the path points at once, so the matrix can be disposed
                    ' right after.
                    gp.Transform(Mt)
                End Using

                ' If the gradient is Nothing or disabled, the code falls through to the flat fill.
                ' AndAlso checks Nothing first, so Enabled is never read on a null gradient.
                If (Not Me.Shadow.Gradient Is Nothing) AndAlso Shadow.Gradient.Enabled Then
                    ' A positive Length gives a square gradient box of that size, not scaled by
                    ' zoom. Otherwise the box spans the shape plus GetDimX and GetDimY on each
                    ' side, scaled by zoom: X = 10, X1 = 110, GetDimX = 4 and zoom 2 give width
                    ' (100 + 8) * 2 = 216.
                    If Me.Shadow.Gradient.Length > 0 Then
                        width = Me.Shadow.Gradient.Length
                        height = Me.Shadow.Gradient.Length
                    Else
                        width = ((Me.X1 - Me.X) + (2 * GetDimX)) * zoom
                        height = ((Me.Y1 - Me.Y) + (2 * GetDimY)) * zoom
                    End If
                    If (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear) Then
                        ' The rectangle starts GetDimX and GetDimY before the shape's corner,
                        ' moved by dx and dy, all times zoom; X = 10, GetDimX = 4, dx = 0 and zoom
                        ' 2 put its left edge at 12. A zero width or height makes the brush
                        ' constructor throw.
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        ' The True argument lets the angle scale with the rectangle's aspect
                        ' ratio; the start color is the shadow's own color, and the end color
                        ' combines EndColor with EndAlpha.
                        Using gbrush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            ' The triangular blend peaks at EndColorPosition, a fraction from 0 to
                            ' 1 across the rectangle, at 95 percent strength. The call sits
                            ' outside the Try, so an out-of-range position propagates to the
                            ' caller.
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            ' Exceptions from the optional settings are swallowed. Settings
                            ' applied before the failing one stay in effect, later ones including
                            ' WrapMode are skipped, and the fill still runs.
                            Try
                                ' A custom Blend replaces the triangular shape set above; GDI+
                                ' rejects Factors and Positions arrays of different lengths.
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                ' A brush holds either a Blend or InterpolationColors, so a
                                ' non-empty ColorBlend set here overrides the Blend just applied.
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                ' LinearColors reads the first two entries as start and end
                                ' colors, replacing the ones given to the constructor; a single
                                ' entry throws into the Catch.
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.LinearColors = Shadow.Gradient.Colors
                                End If
                                ' WrapMode sets how the gradient repeats outside its rectangle;
                                ' LinearGradientBrush does not accept Clamp, which would throw
                                ' into the Catch.
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    ElseIf (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path) Then
                        ' The brush is built from the transformed shadow path, so the gradient
                        ' follows the shifted diamond and its center defaults to the path's
                        ' centroid.
                        Using gbrush As PathGradientBrush = New PathGradientBrush(gp)
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            ' CenterColor is set before the Try, so a failure in the later
                            ' settings cannot undo it.
                            gbrush.CenterColor = Shadow.Gradient.CenterColor
                            Try
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                ' The diamond path has four points, and SurroundColors allows at
                                ' most one color per point, so more than four colors throws and
                                ' skips WrapMode. With fewer colors, the last one given fills the
                                ' remaining points.
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.SurroundColors = Shadow.Gradient.Colors
                                End If
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    Else
                        ' Any other brush type gets a plain two-color linear gradient with the
                        ' triangular blend and a fixed TileFlipXY wrap; Blend, ColorBlend and
                        ' Colors are not read in this branch.
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        Using brush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            brush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            brush.WrapMode = WrapMode.TileFlipXY
                            g.FillPath(brush, gp)
                        End Using
                    End If
                Else
                    ' A flat fill in the shadow color, used when there is no gradient or it is
                    ' disabled.
                    Using fBrush As New SolidBrush(Shadow.FromArgb)
                        g.FillPath(fBrush, gp)
                    End Using
                End If
            End Using
        End If
    End Sub

#If TARGET <> "COMPACT" Then
    ''' <summary>
    ''' Same steps as the Graphics overload, but the fill goes to the SvgNet GdiGraphics target; any
    ''' change to the shadow logic must be repeated in all three overloads to keep their outputs
    ''' consistent.
    ''' </summary>
    Protected Overrides Sub DrawShadow(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim pts() As Point = GetPoints(zoom)
        If (Not Me.Shadow.Offset.IsEmpty) Then
            Select Case Shadow.Postion
                Case Shadow.ShadowPositions.BottomLeft
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.BottomRight
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopLeft
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopRight
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
            End Select
            Dim width As Single
            Dim height As Single
            ' The path, matrix and brushes are System.Drawing objects here as well; only the
            ' FillPath target differs.
            Using gp As New GraphicsPath
                gp.AddPolygon(pts)
                Using Mt As New Matrix
                    AddTr(gp, dx, dy, zoom)
                    Select Case Shadow.Postion
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                    End Select
                    gp.Transform(Mt)
                End Using

                If (Not Me.Shadow.Gradient Is Nothing) AndAlso Shadow.Gradient.Enabled Then
                    If Me.Shadow.Gradient.Length > 0 Then
                        width = Me.Shadow.Gradient.Length
                        height = Me.Shadow.Gradient.Length
                    Else
                        width = ((Me.X1 - Me.X) + (2 * GetDimX)) * zoom
                        height = ((Me.Y1 - Me.Y) + (2 * GetDimY)) * zoom
                    End If
                    If (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear) Then
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        Using gbrush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            Try
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.LinearColors = Shadow.Gradient.Colors
                                End If
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    ElseIf (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path) Then
                        Using gbrush As PathGradientBrush = New PathGradientBrush(gp)
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            gbrush.CenterColor = Shadow.Gradient.CenterColor
                            Try
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.SurroundColors = Shadow.Gradient.Colors
                                End If
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    Else
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        Using brush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            brush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            brush.WrapMode = WrapMode.TileFlipXY
                            g.FillPath(brush, gp)
                        End Using
                    End If
                Else
                    Using fBrush As New SolidBrush(Shadow.FromArgb)
                        g.FillPath(fBrush, gp)
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The SvgGraphics variant uses the same geometry, brush choice and swallowed exceptions, so
    ''' SVG output gets the same path and brushes as the screen overload.
    ''' </summary>
    Protected Overrides Sub DrawShadow(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim pts() As Point = GetPoints(zoom)
        If (Not Me.Shadow.Offset.IsEmpty) Then
            Select Case Shadow.Postion
                Case Shadow.ShadowPositions.BottomLeft
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.BottomRight
                    Me.Offset(pts, Shadow.Offset.X * zoom, Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopLeft
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
                Case Shadow.ShadowPositions.TopRight
                    Me.Offset(pts, -Shadow.Offset.X * zoom, -Shadow.Offset.Y * zoom)
            End Select
            Dim width As Single
            Dim height As Single
            Using gp As New GraphicsPath
                gp.AddPolygon(pts)
                Using Mt As New Matrix
                    AddTr(gp, dx, dy, zoom)
                    Select Case Shadow.Postion
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.BottomRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopLeft
                            Mt.Translate(-Shadow.Offset.X, Shadow.Offset.Y)
                        Case MIROVAN.DrawingLibrary.Shadow.ShadowPositions.TopRight
                            Mt.Translate(Shadow.Offset.X, -Shadow.Offset.Y)
                    End Select
                    gp.Transform(Mt)
                End Using

                If (Not Me.Shadow.Gradient Is Nothing) AndAlso Shadow.Gradient.Enabled Then
                    If Me.Shadow.Gradient.Length > 0 Then
                        width = Me.Shadow.Gradient.Length
                        height = Me.Shadow.Gradient.Length
                    Else
                        width = ((Me.X1 - Me.X) + (2 * GetDimX)) * zoom
                        height = ((Me.Y1 - Me.Y) + (2 * GetDimY)) * zoom
                    End If
                    If (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear) Then
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        Using gbrush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            Try
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.LinearColors = Shadow.Gradient.Colors
                                End If
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    ElseIf (Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path) Then
                        Using gbrush As PathGradientBrush = New PathGradientBrush(gp)
                            gbrush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            gbrush.CenterColor = Shadow.Gradient.CenterColor
                            Try
                                If (Not Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim blend As Drawing2D.Blend = New Drawing2D.Blend
                                    blend.Factors = Shadow.Gradient.Blend.Factors
                                    blend.Positions = Shadow.Gradient.Blend.Positions
                                    gbrush.Blend = blend
                                End If
                                If (Not Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim cblend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
                                    cblend.Positions = Shadow.Gradient.ColorBlend.Positions
                                    cblend.Colors = Shadow.Gradient.ColorBlend.Colors
                                    gbrush.InterpolationColors = cblend
                                End If
                                If Not Me.Shadow.Gradient.Colors Is Nothing AndAlso Shadow.Gradient.Colors.Count > 0 Then
                                    gbrush.SurroundColors = Shadow.Gradient.Colors
                                End If
                                gbrush.WrapMode = Shadow.Gradient.WrapMode
                            Catch ex As Exception

                            End Try
                            g.FillPath(gbrush, gp)
                        End Using
                    Else
                        Dim rect As New RectangleF((Me.X - GetDimX + dx) * zoom, (Me.Y - GetDimY + dy) * zoom, width, height)
                        Using brush As LinearGradientBrush = New LinearGradientBrush(rect, Shadow.FromArgb, FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), Shadow.Gradient.Angle, True)
                            brush.SetBlendTriangularShape(Shadow.Gradient.EndColorPosition, 0.95F)
                            brush.WrapMode = WrapMode.TileFlipXY
                            g.FillPath(brush, gp)
                        End Using
                    End If
                Else
                    Using fBrush As New SolidBrush(Shadow.FromArgb)
                        g.FillPath(fBrush, gp)
                    End Using
                End If
            End Using
        End If
    End Sub
#End If    

    ''' <summary>
    ''' Returns the four edge midpoints of the bounding box in the order left, top, right, bottom,
    ''' each multiplied by zoom about the origin (0, 0) rather than about the shape. Width / 2
    ''' yields a Double that the implicit conversion to Integer rounds half to even, so X = 10 and
    ''' Width = 5 put the top vertex at 12.
    ''' </summary>
    Public Function GetPoints(ByVal zoom As Single) As Point()
        ' A fresh array is built on each call, so DrawShadow can shift it through Offset without
        ' changing the shape.
        Dim lst As New Generic.List(Of Point)
        Dim pts(3) As Point
        Dim pt As Point
        pts(0) = New Point(Me.X, Me.Y + Me.Height / 2)
        pts(1) = New Point(Me.X + Me.Width / 2, Me.Y)
        pts(2) = New Point(Me.X + Me.Width, Me.Y + Me.Height / 2)
        pts(3) = New Point(Me.X + Me.Width / 2, Me.Y + Me.Height)
        ' Scaling follows the first rounding and is rounded again: X = 10, Y = 20, Width = 100,
        ' Height = 60 and zoom 1.5 turn (10, 50), (60, 20), (110, 50), (60, 80) into (15, 75),
        ' (90, 30), (165, 75), (90, 120).
        For Each p As Point In pts
            pt = New Point(p.X * zoom, p.Y * zoom)
            lst.Add(pt)
        Next
        Return lst.ToArray
    End Function

    ''' <summary>
    ''' The string form is the same fixed name that ShapeType returns.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.ShapeType
    End Function

End Class
