' Defines an arc shape: the part of an ellipse inside the X, Y to X1, Y1 box, running from a start
' angle through a sweep angle. It is drawn with line caps at both ends. AddGp turns the box,
' offset and zoom into a GraphicsPath arc. The three Draw overloads render that path onto GDI+ and
' the two SvgNet targets in the same order: selection ellipse, shadow, fill or hatch, image, then
' outline. Each property setter calls OnChanged, so listeners hear of every edit, including those
' made while copying. Copy, CopyFrom and Select carry the arc-specific state over on top of what
' the base Copy handles.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
Public Class Arc
    Inherits Curve

#Region "Private Members"

    ''' <summary>
    ''' Cap drawn at the arc's starting point; applied to the pen in Draw.
    ''' </summary>
    Dim m_StartCap As LineCap
    Dim m_EndCap As LineCap
    ''' <summary>
    ''' Angles are in degrees, as GraphicsPath.AddArc expects, measured clockwise from the x-axis of
    ''' the ellipse's box.
    ''' </summary>
    Dim m_AngleStart As Single
    ''' <summary>
    ''' Sweep is added to the start angle, so a negative value runs the arc counter-clockwise.
    ''' </summary>
    Dim m_AngleSweep As Single

#End Region

#Region "Constuctors"

    ''' <summary>
    ''' Defaults give a quarter arc (0 to 90 degrees) with custom caps at both ends.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        AngleStart = 0.0!
        AngleSweep = 90.0!
        StartCap = Drawing2D.LineCap.Custom
        EndCap = Drawing2D.LineCap.Custom
        ' Called only after the angle and cap setters have run, so it sees the final default
        ' values.
        endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        AngleStart = 0.0!
        AngleSweep = 90.0!
        StartCap = Drawing2D.LineCap.Custom
        EndCap = Drawing2D.LineCap.Custom
        endMoveRedim()
    End Sub

#End Region

#Region "Properties"

    <DisplayName("Start Cap"), _
    Category("Arc"), _
    Description("The Line Start Cap.")> Public Property StartCap() As LineCap
        Get
            Return Me.m_StartCap
        End Get
        Set(ByVal value As LineCap)
            Me.m_StartCap = value
            Me.OnChanged()
        End Set
    End Property

    <Category("Arc"), _
    Description("The Line End Cap."), _
        DisplayName("End Cap")> Public Property EndCap() As LineCap
        Get
            Return Me.m_EndCap
        End Get
        Set(ByVal value As LineCap)
            Me.m_EndCap = value
            Me.OnChanged()
        End Set
    End Property

    <Category("Arc"), Description("The Arc Start Angle."), DisplayName("Angle Start")> _
    Public Property AngleStart() As Single
        Get
            Return Me.m_AngleStart
        End Get
        Set(ByVal value As Single)
            Me.m_AngleStart = value
            Me.OnChanged()
        End Set
    End Property

    <DisplayName("Angle Sweep"), _
    Category("Arc"), _
    Description("The Arc Angle Sweep.")> Public Property AngleSweep() As Single
        Get
            Return Me.m_AngleSweep
        End Get
        Set(ByVal value As Single)
            Me.m_AngleSweep = value
            Me.OnChanged()
        End Set
    End Property

#End Region

#Region "Overriden Methods"

    <DisplayName("Type"), _
        Category("Shape"), _
    Description("The Type of Shape.")> Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Arc"
        End Get
    End Property

    ''' <summary>
    ''' Builds a new arc on the same box and lets the base Copy transfer the shared shape state. It
    ''' then copies the four arc-only properties, which the base Copy does not touch.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim c As New Arc(Me.X, Me.Y, Me.X1, Me.Y1)
        Copy(Me, c)
        With c
            .AngleStart = Me.AngleStart
            .AngleSweep = Me.AngleSweep
            .StartCap = Me.StartCap
            .EndCap = Me.EndCap
        End With
        Return c
    End Function

    ''' <summary>
    ''' Takes a FillShape but casts it to Arc, so passing any other kind of shape throws
    ''' InvalidCastException after the base Copy has already run.
    ''' </summary>
    Public Overloads Sub CopyFrom(ByVal Shape As FillShape)
        Copy(Shape, Me)
        Me.AngleStart = CType(Shape, Arc).AngleStart
        Me.AngleSweep = CType(Shape, Arc).AngleSweep
        Me.StartCap = CType(Shape, Arc).StartCap
        Me.EndCap = CType(Shape, Arc).EndCap
    End Sub

    ''' <summary>
    ''' Keeps a full copy as the undo snapshot when the arc is selected, so later edits can be
    ''' rolled back to this state.
    ''' </summary>
    Public Overrides Sub [Select]()
        Me.Undo = Me.Copy
    End Sub

    ''' <summary>
    ''' Box corners are shifted by dx/dy first and then scaled, so the offset is in unzoomed units.
    ''' For example, X=10, Y=20, X1=110, Y1=70, dx=5, dy=0, zoom=2 gives a rectangle at (30, 40) of
    ''' size 200 by 100.
    ''' </summary>
    Public Overrides Sub AddGp(ByVal gp As Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        gp.AddArc((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom, Me.AngleStart, Me.AngleSweep)
    End Sub

    ''' <summary>
    ''' The GDI+ rendering path.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using p As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            p.DashCap = Me.DashCap
            p.DashStyle = Me.DashStyle
            p.EndCap = Me.EndCap
            p.StartCap = Me.StartCap
            If Me.Selected Then
                ' The selection ellipse may need a rotation transform; saving the state lets
                ' Restore put the original transform back before the real shape is drawn.
                Dim state As GraphicsState = g.Save()
                Using t As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
                    t.Width = 0.5!
                    t.DashStyle = DashStyle.Dot
                    If Me.Rotation <> 0 Then
                        Using m As New Drawing2D.Matrix()
                            ' Rotation is about the box centre. The half-width uses integer
                            ' division, so a width of 101 gives an offset of 50 before zoom.
                            m.RotateAt(Me.Rotation, New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom))
                            g.Transform = m
                        End Using
                    End If
                    ' Outlines the whole ellipse, not just the arc, so the user sees the full box
                    ' the arc is cut from.
                    g.DrawEllipse(t, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                End Using
                p.Color = System.Drawing.Color.Red
                p.Color = Me.FromArgb(p.Color, 120)
                p.Width += 1
                g.Restore(state)
            End If
            Using gp As New Drawing2D.GraphicsPath
                Me.AddGp(gp, dx, dy, zoom)
                ' AddTr runs after AddGp, so whatever it applies acts on the arc already in the
                ' path.
                Me.AddTr(gp, dx, dy, zoom)
                ' Shadow is painted before the fill so the fill covers it.
                If Not (Me.Shadow Is Nothing) AndAlso Me.Shadow.Enabled Then
                    Me.DrawShadow(g, dx, dy, zoom)
                End If
                ' A solid or gradient fill takes priority; the hatch is only used when Filled is
                ' False. An image is drawn only in one of these two branches.
                If Me.Filled Then
                    ' GetFill may return Nothing, in which case nothing is filled but the image
                    ' step still runs.
                    Dim l As Brush = Me.GetFill(gp, dx, dy, zoom)
                    Using l
                        If Not (l Is Nothing) Then
                            g.FillPath(l, gp)
                        End If
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                ElseIf Not (Me.Hatch Is Nothing) AndAlso Me.Hatch.Enabled Then
                    ' Hatch lines use the hatch colour over FillColor as the background.
                    Using hb As New Drawing2D.HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                        g.FillPath(hb, gp)
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                End If
            End Using
        End Using
        ' Drawn last, outside the pen's Using block, so the outline sits on top of the fill and
        ' image.
        Me.DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Same sequence as the GDI+ overload, targeting SvgNet's GdiGraphics, with the same state save
    ''' and restore around the selection ellipse.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using p As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            p.DashCap = Me.DashCap
            p.DashStyle = Me.DashStyle
            p.EndCap = Me.EndCap
            p.StartCap = Me.StartCap
            If Me.Selected Then
                Dim state As GraphicsState = g.Save()
                Using t As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
                    t.Width = 0.5!
                    t.DashStyle = DashStyle.Dot
                    If Me.Rotation <> 0 Then
                        Using m As New Drawing2D.Matrix()
                            m.RotateAt(Me.Rotation, New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom))
                            g.Transform = m
                        End Using
                    End If
                    g.DrawEllipse(t, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                End Using
                p.Color = System.Drawing.Color.Red
                p.Color = Me.FromArgb(p.Color, 120)
                p.Width += 1
                g.Restore(state)
            End If
            Using gp As New Drawing2D.GraphicsPath
                Me.AddGp(gp, dx, dy, zoom)
                Me.AddTr(gp, dx, dy, zoom)
                If Not (Me.Shadow Is Nothing) AndAlso Me.Shadow.Enabled Then
                    Me.DrawShadow(g, dx, dy, zoom)
                End If
                If Me.Filled Then
                    Dim l As Brush = Me.GetFill(gp, dx, dy, zoom)
                    Using l
                        If Not (l Is Nothing) Then
                            g.FillPath(l, gp)
                        End If
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                ElseIf Not (Me.Hatch Is Nothing) AndAlso Me.Hatch.Enabled Then
                    Using hb As New Drawing2D.HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                        g.FillPath(hb, gp)
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                End If
            End Using
        End Using
        Me.DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' SvgGraphics variant: instead of a GraphicsState, it saves the Transform matrix and assigns
    ''' it back after the selection ellipse.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using p As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            p.DashCap = Me.DashCap
            p.DashStyle = Me.DashStyle
            p.EndCap = Me.EndCap
            p.StartCap = Me.StartCap
            If Me.Selected Then
                Dim saved As Matrix = g.Transform
                Using t As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
                    t.Width = 0.5!
                    t.DashStyle = DashStyle.Dot
                    If Me.Rotation <> 0 Then
                        Using m As New Drawing2D.Matrix()
                            m.RotateAt(Me.Rotation, New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom))
                            g.Transform = m
                        End Using
                    End If
                    g.DrawEllipse(t, (Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
                End Using
                p.Color = System.Drawing.Color.Red
                p.Color = Me.FromArgb(p.Color, 120)
                p.Width += 1
                g.Transform = saved
            End If
            Using gp As New Drawing2D.GraphicsPath
                Me.AddGp(gp, dx, dy, zoom)
                Me.AddTr(gp, dx, dy, zoom)

                If Not (Me.Shadow Is Nothing) AndAlso Me.Shadow.Enabled Then
                    Me.DrawShadow(g, dx, dy, zoom)
                End If

                If Me.Filled Then
                    Dim b As Brush = Me.GetFill(gp, dx, dy, zoom)
                    Using b
                        If Not (b Is Nothing) Then
                            g.FillPath(b, gp)
                        End If
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                ElseIf Not (Me.Hatch Is Nothing) AndAlso Me.Hatch.Enabled Then
                    Using hb As New Drawing2D.HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                        g.FillPath(hb, gp)
                    End Using
                    If Not (Me.Image Is Nothing) Then
                        Me.DrawImage(g, dx, dy, zoom, Nothing)
                    End If
                End If
            End Using
        End Using
        Me.DrawOutline(g, dx, dy, zoom)
    End Sub

    ''' <summary>
    ''' Lets lists and property grids show the arc by its type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.ShapeType
    End Function
#End Region

End Class
