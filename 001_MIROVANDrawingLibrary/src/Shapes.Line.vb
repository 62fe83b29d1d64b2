' A straight line from (X, Y) to (X1, Y1) with caps, dash settings and an optional gradient
' stroke. Three Draw overloads, for a GDI+ Graphics, an SvgNet GdiGraphics and an SvgGraphics,
' share one body. Each builds a pen from either a gradient brush or PenColor with Alpha, applies
' the dash and cap settings and the selection highlight, and builds a path. The path holds the
' line, or a small ellipse when both ends coincide, plus whatever AddTr adds, and it is stroked in
' one DrawPath call. Copy and CopyFrom go through Shape's Copy(from, to) and then move the caps;
' Select keeps such a copy in Undo.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Design

<System.Serializable()> _
Public Class Line
    Inherits Shape


#Region " MyClass New, Copy, Dispose "

    Sub New()
        endMoveRedim()
    End Sub

    Sub New(ByVal x As Int32, ByVal y As Int32, ByVal x1 As Int32, ByVal y1 As Int32)
        MyBase.new(x, y, x1, y1)
        endMoveRedim()
    End Sub

#End Region


#Region " MyClass Properties Line "

    ''' <summary>
    ''' Starts as a new instance, so the Nothing check in Draw only matters once the property has
    ''' been set to Nothing.
    ''' </summary>
    Private m_Gradient As New Gradient


    ''' <summary>
    ''' Both caps start as LineCap.Custom.
    ''' </summary>
    Private m_StartCap As System.Drawing.Drawing2D.LineCap = Drawing2D.LineCap.Custom
    Private m_EndCap As System.Drawing.Drawing2D.LineCap = Drawing2D.LineCap.Custom


    <Category("Line")> _
    <DisplayName("Start Cap")> _
   <System.ComponentModel.Description("The Line Start Cap.")> _
    Public Property StartCap() As System.Drawing.Drawing2D.LineCap
        Get
            Return m_StartCap
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LineCap)
            m_StartCap = Value
            ' Each setter here raises OnChanged on every set, even if the value is the same.
            OnChanged()
        End Set
    End Property

    <Category("Line")> _
    <DisplayName("End Cap")> _
   <System.ComponentModel.Description("The Line End Cap.")> _
    Public Property EndCap() As System.Drawing.Drawing2D.LineCap
        Get
            Return m_EndCap
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LineCap)
            m_EndCap = Value
            OnChanged()
        End Set
    End Property

    <Category("Line")> _
    <DisplayName("Gradient")> _
  <System.ComponentModel.Description("The Line Gradient.")> _
    Public Property Gradient() As Gradient
        Get
            Return m_Gradient
        End Get
        Set(ByVal Value As Gradient)
            m_Gradient = Value
            OnChanged()
        End Set
    End Property

    <Category("Shape")> _
   <DisplayName("Type")> _
 <System.ComponentModel.Description("The Type of Shape.")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Line"
        End Get
    End Property

#End Region


#Region " MyClass Methods Copy, CopyFrom, Draw "

    Public Overrides Function Copy() As Shape
        ' The new line gets the coordinates first; Shape's Copy(Me, c) then runs, and the caps are
        ' set explicitly afterwards.
        Dim c As Line = New Line(X, Y, X1, Y1)
        Copy(Me, c)
        With c
            .StartCap = StartCap
            .EndCap = EndCap
        End With
        Return c
    End Function


    Public Overrides Sub CopyFrom(ByVal Shape As Shape)
        Copy(Shape, Me)
        ' The argument must be a Line; any other Shape makes CType throw InvalidCastException
        ' after Copy has already run.
        StartCap = CType(Shape, Line).StartCap
        EndCap = CType(Shape, Line).EndCap
    End Sub

    Public Overrides Sub [Select]()
        ' Undo holds a snapshot taken at the moment of selection.
        Undo = Copy()
    End Sub

    Public Overrides Sub AddGp(ByVal gp As GraphicsPath, ByVal dx As Int32, ByVal dy As Int32, ByVal zoom As Single)
        ' Unlike Draw, this reads getX(), getY(), getX1() and getY1() rather than the fields. It
        ' adds no zero-length ellipse and no AddTr figures.
        gp.AddLine((getX() + dx) * zoom, (getY() + dy) * zoom, (getX1() + dx) * zoom, (getY1() + dy) * zoom)
    End Sub

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Int32, ByVal dy As Int32, ByVal zoom As Single)
        If m_Gradient IsNot Nothing AndAlso m_Gradient.Enabled Then
            Dim w As Single, h As Single
            ' A positive Length gives a square box of Length by Length, not scaled by zoom.
            ' Otherwise the box is the line's extent plus twice GetDimX and GetDimY, times zoom.
            ' Example: X=10, X1=50, GetDimX()=3, zoom=2 gives w=(40+6)*2=92.
            If (m_Gradient.Length > 0) Then
                w = m_Gradient.Length
                h = m_Gradient.Length
            Else
                w = (X1 - X + 2 * GetDimX()) * zoom
                h = (Y1 - Y + 2 * GetDimY()) * zoom
            End If
            Dim rect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, w, h)
            ' The gradient runs from PenColor with Alpha to EndColor with EndAlpha along Angle.
            ' True lets the angle follow the brush transform.
            Using brush As New LinearGradientBrush(rect, FromArgb(PenColor, Alpha), FromArgb(m_Gradient.EndColor, m_Gradient.EndAlpha), CType(m_Gradient.Angle, Single), True)
                ' The end color peaks at the EndColorPosition fraction of the box at 95% strength
                ' and fades back toward the start color on both sides.
                brush.SetBlendTriangularShape(m_Gradient.EndColorPosition, 0.95F)
                ' TileFlipXY mirrors the gradient past the box, so a line longer than the box
                ' keeps a continuous gradient.
                brush.WrapMode = WrapMode.TileFlipXY
                Using Pen As New Pen(brush, scaledPenWidth(zoom))
                    Pen.DashStyle = DashStyle
                    Pen.DashCap = DashCap
                    Pen.StartCap = StartCap
                    Pen.EndCap = EndCap
                    ' Setting Color on a brush-based Pen turns it into a solid pen, so a selected
                    ' line loses its gradient. It is drawn red, passed through FromArgb with 120,
                    ' and one unit wider.
                    If Selected Then
                        Pen.Color = Color.Red
                        Pen.Color = FromArgb(Pen.Color, 120)
                        Pen.Width += 1.0F
                    End If
                    Using gp As New GraphicsPath
                        ' Both ends equal would give an empty line, so a 3 by 3 ellipse is used;
                        ' its size is fixed and does not scale with zoom.
                        If (X = X1 AndAlso Y = Y1) Then
                            gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                        Else
                            gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                        End If
                        ' AddTr adds to the same path with the same offset and zoom, so its
                        ' figures are stroked with this pen.
                        AddTr(gp, dx, dy, zoom)
                        g.DrawPath(Pen, gp)
                    End Using
                End Using
            End Using
        Else
            Using Pen As New Pen(PenColor, scaledPenWidth(zoom))
                Pen.DashStyle = DashStyle
                Pen.DashCap = DashCap
                Pen.StartCap = StartCap
                Pen.EndCap = EndCap
                ' The pen is built from PenColor and then its color is replaced by
                ' FromArgb(PenColor, Alpha) before any selection override.
                Pen.Color = FromArgb(PenColor, Alpha)
                If Selected Then
                    Pen.Color = Color.Red
                    Pen.Color = FromArgb(Pen.Color, 120)
                    Pen.Width += 1.0F
                End If
                Using gp As New GraphicsPath
                    If (X = X1 AndAlso Y = Y1) Then
                        gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                    Else
                        gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                    End If
                    AddTr(gp, dx, dy, zoom)
                    g.DrawPath(Pen, gp)
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the Graphics overload, so a change to one of the three Draw methods must be
    ''' made in all of them.
    ''' </summary>
    Public Overrides Overloads Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Int32, ByVal dy As Int32, ByVal zoom As Single)
        If m_Gradient IsNot Nothing AndAlso m_Gradient.Enabled Then
            Dim w As Single, h As Single
            If (m_Gradient.Length > 0) Then
                w = m_Gradient.Length
                h = m_Gradient.Length
            Else
                w = (X1 - X + 2 * GetDimX()) * zoom
                h = (Y1 - Y + 2 * GetDimY()) * zoom
            End If
            Dim rect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, w, h)
            Using brush As New LinearGradientBrush(rect, FromArgb(PenColor, Alpha), FromArgb(m_Gradient.EndColor, m_Gradient.EndAlpha), CType(m_Gradient.Angle, Single), True)
                brush.SetBlendTriangularShape(m_Gradient.EndColorPosition, 0.95F)
                brush.WrapMode = WrapMode.TileFlipXY
                Using Pen As New Pen(brush, scaledPenWidth(zoom))
                    Pen.DashStyle = DashStyle
                    Pen.DashCap = DashCap
                    Pen.StartCap = StartCap
                    Pen.EndCap = EndCap
                    If Selected Then
                        Pen.Color = Color.Red
                        Pen.Color = FromArgb(Pen.Color, 120)
                        Pen.Width += 1.0F
                    End If
                    Using gp As New GraphicsPath
                        If (X = X1 AndAlso Y = Y1) Then
                            gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                        Else
                            gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                        End If
                        AddTr(gp, dx, dy, zoom)
                        g.DrawPath(Pen, gp)
                    End Using
                End Using
            End Using
        Else
            Using Pen As New Pen(PenColor, scaledPenWidth(zoom))
                Pen.DashStyle = DashStyle
                Pen.DashCap = DashCap
                Pen.StartCap = StartCap
                Pen.EndCap = EndCap
                Pen.Color = FromArgb(PenColor, Alpha)
                If Selected Then
                    Pen.Color = Color.Red
                    Pen.Color = FromArgb(Pen.Color, 120)
                    Pen.Width += 1.0F
                End If

                Using gp As New GraphicsPath
                    If (X = X1 AndAlso Y = Y1) Then
                        gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                    Else
                        gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                    End If
                    AddTr(gp, dx, dy, zoom)
                    g.DrawPath(Pen, gp)
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same steps again, targeting SvgGraphics.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Int32, ByVal dy As Int32, ByVal zoom As Single)
        If m_Gradient IsNot Nothing AndAlso m_Gradient.Enabled Then
            Dim w As Single, h As Single
            If (m_Gradient.Length > 0) Then
                w = m_Gradient.Length
                h = m_Gradient.Length
            Else
                w = (X1 - X + 2 * GetDimX()) * zoom
                h = (Y1 - Y + 2 * GetDimY()) * zoom
            End If
            Dim rect As New RectangleF((X + dx) * zoom, (Y + dy) * zoom, w, h)
            Using brush As New LinearGradientBrush(rect, FromArgb(PenColor, Alpha), FromArgb(m_Gradient.EndColor, m_Gradient.EndAlpha), CType(m_Gradient.Angle, Single), True)
                brush.SetBlendTriangularShape(m_Gradient.EndColorPosition, 0.95F)
                brush.WrapMode = WrapMode.TileFlipXY
                Using Pen As New Pen(brush, scaledPenWidth(zoom))
                    Pen.DashStyle = DashStyle
                    Pen.DashCap = DashCap
                    Pen.StartCap = StartCap
                    Pen.EndCap = EndCap

                    If Selected Then
                        Pen.Color = Color.Red
                        Pen.Color = FromArgb(Pen.Color, 120)
                        Pen.Width += 1.0F
                    End If


                    Using gp As New GraphicsPath
                        If (X = X1 AndAlso Y = Y1) Then
                            gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                        Else
                            gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                        End If
                        AddTr(gp, dx, dy, zoom)
                        g.DrawPath(Pen, gp)
                    End Using
                End Using
            End Using
        Else
            Using Pen As New Pen(PenColor, scaledPenWidth(zoom))
                Pen.DashStyle = DashStyle
                Pen.DashCap = DashCap
                Pen.StartCap = StartCap
                Pen.EndCap = EndCap
                Pen.Color = FromArgb(PenColor, Alpha)
                If Selected Then
                    Pen.Color = Color.Red
                    Pen.Color = FromArgb(Pen.Color, 120)
                    Pen.Width += 1.0F
                End If
                Using gp As New GraphicsPath
                    If (X = X1 AndAlso Y = Y1) Then
                        gp.AddEllipse((X + dx) * zoom, (Y + dy) * zoom, 3.0F, 3.0F)
                    Else
                        gp.AddLine((X + dx) * zoom, (Y + dy) * zoom, (X1 + dx) * zoom, (Y1 + dy) * zoom)
                    End If
                    AddTr(gp, dx, dy, zoom)
                    g.DrawPath(Pen, gp)
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Lists and grids that call ToString show "Line".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ShapeType
    End Function


#End Region

End Class
