Imports System.ComponentModel
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Design

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Linq
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization


''' <summary>
''' Shape is the abstract base for every drawable item on the canvas, and it keeps the shared state
''' on top of the bounding box that ShapeSize provides: name, outline, rotation, mirroring, shear,
''' warp, flattening, group-resize modes and selection. Drawing runs in two steps. Subclasses
''' override AddGp to put their figures into a GraphicsPath, then AddTr applies rotation,
''' flattening, mirroring, shear and warp to that same path before one of the three DrawOutline
''' overloads strokes it, either with a gradient pen from GetOutline or with a plain one. Move and
''' redim compute new corners from the startX/startY/startX1/startY1 baseline rather than from the
''' current corners, so that baseline must be set before a drag begins. Serialize, Deserialize and
''' Copy() clone a shape through a binary round trip, and each of them returns Nothing when
''' License.CheckLicense fails.
''' </summary>
<Serializable()> _
Public MustInherit Class Shape
    Inherits ShapeSize

#Region "VARIABLES"
    ''' <summary>
    ''' This holds the last path handed to AddGp. It is marked NonSerialized, so a shape produced by
    ''' Copy() or Deserialize has Nothing here until AddGp runs again, and the AddTr function tests
    ''' for that case.
    ''' </summary>
    <NonSerialized()> _
    Private m_ShapeGP As GraphicsPath
    Private m_Name As String
    ''' <summary>
    ''' This keeps the raw text the user typed. The PosXStr setter stores it even when the shape is
    ''' locked or the text is not numeric.
    ''' </summary>
    Private m_PosXStr As String
    Private m_PosYStr As String

    ''' <summary>
    ''' These mirror flags feed CanMirror and the flip steps in AddTr and AddMx. Neither Copy
    ''' overload copies them.
    ''' </summary>
    Protected m_xMirror As Boolean = False
    Protected m_yMirror As Boolean = False

    ''' <summary>
    ''' The rotation is in degrees and is passed straight to Matrix.RotateAt. AddRotation adds to it
    ''' with no wrapping, so values beyond 360 or below 0 are possible.
    ''' </summary>
    Protected m_Rotation As Integer
    ''' <summary>
    ''' Both constructors create an enabled outline. Both Copy overloads call Copy on the source's
    ''' outline without a null check, so the source must have one.
    ''' </summary>
    Protected m_Outline As Outline

    ''' <summary>
    ''' When this is set, AddTr flattens the path into line segments. m_Flatness is the maximum
    ''' error passed to GraphicsPath.Flatten.
    ''' </summary>
    Protected m_Flatten As Boolean
    Protected m_Flatness As Single = 0.25

    ''' <summary>
    ''' The Shear and Warp getters recreate these objects if the field holds Nothing, but CanShear
    ''' and CanWarp read the fields directly and treat Nothing as disabled.
    ''' </summary>
    Private m_Shear As New Shear
    Private m_Warp As New Warp

    ''' <summary>
    ''' These are the per-edge modes for a group resize, and each defaults to Resize. Both Copy
    ''' overloads copy the four resize modes but not _onGroupDoubleClick.
    ''' </summary>
    Protected _onGroupXRes As OnGroupResize = OnGroupResize.Resize
    Protected _onGroupX1Res As OnGroupResize = OnGroupResize.Resize
    Protected _onGroupYRes As OnGroupResize = OnGroupResize.Resize
    Protected _onGroupY1Res As OnGroupResize = OnGroupResize.Resize
    Protected _onGroupDoubleClick As Boolean = True

    ''' <summary>
    ''' These default to 1 and are only exposed through getGprZoomX and getGprZoomY.
    ''' </summary>
    Protected gprZoomX As Single = 1
    Protected gprZoomY As Single = 1


#End Region

#Region "CONSTRUCTORS"
    ''' <summary>
    ''' A new shape starts selected, so DrawOutline paints it with the selection pen until Selected
    ''' is cleared.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_Outline = New Outline
        m_Outline.Enabled = True
        m_Rotation = 0
        Selected = True
    End Sub
    ''' <summary>
    ''' This does the same setup as the default constructor, but passes the two corners to the base
    ''' class.
    ''' </summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        m_Outline = New Outline
        m_Outline.Enabled = True
        m_Rotation = 0
        Selected = True
    End Sub
#End Region

#Region "PROPERTIES"
    ''' <summary>
    ''' The getter returns the path most recently passed to AddGp. XmlIgnore keeps that path out of
    ''' XML serialization.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property ShapeGP() As GraphicsPath
        Get
            Return m_ShapeGP
        End Get
    End Property

    ''' <summary>
    ''' Each assignment raises onChanged, including assignments made by the Copy overloads.
    ''' </summary>
    <Description("The Name of the Shape."), CategoryAttribute("Shape")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
            onChanged()
        End Set
    End Property
    ''' <summary>
    ''' m_Locked blocks the PosX and PosY setters, Move(offset) and redim. It does not block the
    ''' Width and Height assignments in Move(Point).
    ''' </summary>
    <Description("The Shape is Locked and cannot be moved or sized on the Shapes Canvas."), CategoryAttribute("Shape")> Public Property Locked() As Boolean
        Get
            Return m_Locked
        End Get
        Set(ByVal value As Boolean)
            m_Locked = value
            onChanged()
        End Set
    End Property
    <Description("Shape X Mirror ON/OFF "), CategoryAttribute("Shape")> Public Property XMirror() As Boolean
        Get
            Return m_xMirror
        End Get
        Set(ByVal value As Boolean)
            m_xMirror = value
            onChanged()
        End Set
    End Property
    <Description("Shape Y Mirror ON/OFF "), CategoryAttribute("Shape")> Public Property YMirror() As Boolean
        Get
            Return m_yMirror
        End Get
        Set(ByVal value As Boolean)
            m_yMirror = value
            onChanged()
        End Set
    End Property
    ''' <summary>
    ''' The getter recreates the Shear object if the field holds Nothing. The setter accepts
    ''' Nothing, which makes CanShear return False.
    ''' </summary>
    <Description("The Shear for the Shape."), CategoryAttribute("Shape"), DisplayName("Shear")> Public Property Shear() As Shear
        Get
            If m_Shear Is Nothing Then
                m_Shear = New Shear
            End If
            Return m_Shear
        End Get
        Set(ByVal value As Shear)
            m_Shear = value
            onChanged()
        End Set
    End Property
    <Description("The Warp for the Shape."), CategoryAttribute("Shape"), DisplayName("Warp")> Public Property Warp() As Warp
        Get
            If m_Warp Is Nothing Then
                m_Warp = New Warp
            End If
            Return m_Warp
        End Get
        Set(ByVal value As Warp)
            m_Warp = value
            onChanged()
        End Set
    End Property
    ''' <summary>
    ''' Subclasses override this name. The base class returns "Shape".
    ''' </summary>
    <Description("The Type of Shape."), DisplayName("Type"), CategoryAttribute("Shape")> Overridable ReadOnly Property ShapeType() As String
        Get
            ShapeType = "Shape"
        End Get
    End Property

    ''' <summary>
    ''' This returns False only for a Line, or for an AbstractSel whose wrapped Shape is a Line.
    ''' GetRotation consults it, but AddTr and AddMx use m_Rotation directly.
    ''' </summary>
    Public Function CanRotate() As Boolean
        Dim res As Boolean = False
        If TypeOf Me Is AbstractSel Then
            Dim sel As AbstractSel = CType(Me, AbstractSel)
            res = (Not sel.Shape Is Nothing) AndAlso (TypeOf sel.Shape Is Line)
            sel = Nothing
        Else
            res = TypeOf Me Is Line
        End If
        Return Not res
    End Function
    ''' <summary>
    ''' Shear takes part in a transform only when the object exists, is Enabled and is not IsEmpty.
    ''' CanWarp below applies the same three checks to the warp.
    ''' </summary>
    Public Function CanShear() As Boolean
        If m_Shear Is Nothing OrElse (Not m_Shear.Enabled) OrElse m_Shear.IsEmpty Then Return False
        Return True
    End Function
    Public Function CanWarp() As Boolean
        If m_Warp Is Nothing OrElse (Not m_Warp.Enabled) OrElse m_Warp.IsEmpty Then Return False
        Return True
    End Function
    ''' <summary>
    ''' This is True if either axis is flipped.
    ''' </summary>
    Public Function CanMirror() As Boolean
        If (Not m_xMirror) AndAlso (Not m_yMirror) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Lines report 0 here even when m_Rotation holds another value.
    ''' </summary>
    Public Function GetRotation() As Integer
        If CanRotate() Then
            Return m_Rotation
        End If
        Return 0
    End Function
    ''' <summary>
    ''' This changes the rotation without calling onChanged.
    ''' </summary>
    Public Sub AddRotation(ByVal a As Integer)
        m_Rotation = m_Rotation + a
    End Sub
    Public Function IsGroup() As Boolean
        Return TypeOf Me Is Group
    End Function

    ''' <summary>
    ''' The setter reads Width before X changes and writes it back afterwards, so the base class can
    ''' re-derive the far edge and the shape moves instead of being stretched. After that it calls
    ''' endMoveRedim.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), DisplayName("Position X"), CategoryAttribute("Location"), Description("X")> Public Property PosX() As Integer
        Get
            Return X
        End Get
        Set(ByVal Value As Integer)
            If m_Locked Then Exit Property
            Dim w As Integer = Width
            X = Value
            onChanged()
            Width = w
            endMoveRedim()
        End Set
    End Property
    ''' <summary>
    ''' Only numeric text moves the shape. Val followed by CInt rounds, so "12.6" gives 13, and text
    ''' such as "abc" is stored but ignored.
    ''' </summary>
    <Editor(GetType(FieldSelector), GetType(System.Drawing.Design.UITypeEditor)), CategoryAttribute("Location"), Description("The Position X of the Shape as a String in Pixels."), DisplayName("Position X Str")> Overridable Property PosXStr() As String
        Get
            Return m_PosXStr
        End Get
        Set(ByVal value As String)
            m_PosXStr = value
            If m_Locked Then Exit Property
            If IsNumeric(value) Then PosX = CInt(Val(value))
        End Set
    End Property
    ''' <summary>
    ''' This mirrors PosX: Height is preserved across the change to Y, and nothing happens while the
    ''' shape is locked.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), DisplayName("Position Y"), CategoryAttribute("Location"), Description("Y")> Public Property PosY() As Integer
        Get
            Return Y
        End Get
        Set(ByVal Value As Integer)
            If m_Locked Then Exit Property
            Dim h As Integer = Height
            Y = Value
            onChanged()
            Height = h
            endMoveRedim()
        End Set
    End Property
    ''' <summary>
    ''' This works like PosXStr. "40" moves the shape to Y 40, while non-numeric text is only
    ''' stored.
    ''' </summary>
    <Editor(GetType(FieldSelector), GetType(System.Drawing.Design.UITypeEditor)), CategoryAttribute("Location"), Description("The Position Y of the Shape as a String in Pixels."), DisplayName("Position Y Str")> Overridable Property PosYStr() As String
        Get
            Return m_PosYStr
        End Get
        Set(ByVal value As String)
            m_PosYStr = value
            If m_Locked Then Exit Property
            If IsNumeric(value) Then PosY = CInt(Val(value))
        End Set
    End Property
    ''' <summary>
    ''' This reads the Shared m_dpix, so every shape reports the same value. dpiY does the same with
    ''' m_dpiy.
    ''' </summary>
    <Description("The Horizontal Resolution of the Shape in Dpi."), DisplayName("Dpi X"), CategoryAttribute("Dimension")> Public ReadOnly Property dpiX() As Single
        Get
            Return m_dpix
        End Get
    End Property
    <Description("The Vertical Resolution of the Shape in Dpi."), DisplayName("Dpi Y"), CategoryAttribute("Dimension")> Public ReadOnly Property dpiY() As Single
        Get
            Return m_dpiy
        End Get
    End Property
    ''' <summary>
    ''' These group-resize setters only store the value and do not raise onChanged.
    ''' </summary>
    <Description("On Group Resize X"), DisplayName("On Grp X Res"), CategoryAttribute("Group")> Public Property OnGrpXRes() As OnGroupResize
        Get
            Return _onGroupXRes
        End Get
        Set(ByVal value As OnGroupResize)
            _onGroupXRes = value
        End Set
    End Property
    <Description("On Group Resize X1"), DisplayName("On Grp X1 Res"), CategoryAttribute("Group")> Public Property OnGrpX1Res() As OnGroupResize
        Get
            Return _onGroupX1Res
        End Get
        Set(ByVal value As OnGroupResize)
            _onGroupX1Res = value
        End Set
    End Property
    <Description("On Group Resize Y"), DisplayName("On Grp Y Res"), CategoryAttribute("Group")> Public Property OnGrpYRes() As OnGroupResize
        Get
            Return _onGroupYRes
        End Get
        Set(ByVal value As OnGroupResize)
            _onGroupYRes = value
        End Set
    End Property
    <Description("On Group Resize Y1"), DisplayName("On Grp Y1 Res"), CategoryAttribute("Group")> Public Property OnGrpY1Res() As OnGroupResize
        Get
            Return _onGroupY1Res
        End Get
        Set(ByVal value As OnGroupResize)
            _onGroupY1Res = value
        End Set
    End Property
    <Description("Manage On Group Double Click"), DisplayName("On Grp DClick"), CategoryAttribute("Group")> Public Property OnGrpDClick() As Boolean
        Get
            Return _onGroupDoubleClick
        End Get
        Set(ByVal value As Boolean)
            _onGroupDoubleClick = value
        End Set
    End Property

    Public Function getX() As Integer
        Return X
    End Function
    Public Function getY() As Integer
        Return Y
    End Function
    Public Function getX1() As Integer
        Return X1
    End Function
    Public Function getY1() As Integer
        Return Y1
    End Function

    Public Function getGprZoomX() As Single
        Return gprZoomX
    End Function
    Public Function getGprZoomY() As Single
        Return gprZoomY
    End Function

#End Region

#Region "METHODS"
    ''' <summary>
    ''' The base Draw overloads, one for each target (GDI+ Graphics, SvgNet GdiGraphics and SvgNet
    ''' SvgGraphics), draw nothing. Subclasses override them.
    ''' </summary>
    Public Overridable Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

    End Sub
    Public Overridable Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

    End Sub
    Public Overridable Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

    End Sub
    ''' <summary>
    ''' This builds the path through AddGp and then AddTr, so the stroke includes rotation, mirror,
    ''' shear and warp. A selected shape is stroked with the highlight pen even when its outline is
    ''' disabled.
    ''' </summary>
    Protected Sub DrawOutline(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim centerP As New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom)

        Using pen As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            pen.DashStyle = Me.DashStyle : pen.DashCap = Me.DashCap

            ' The selection pen is red, recoloured through FromArgb with 120, and one unit wider
            ' than the scaled pen width.
            If Selected Then
                pen.Color = Color.Red
                pen.Color = FromArgb(pen.Color, 120)
                pen.Width += 1
            End If

            Using pth As New GraphicsPath
                AddGp(pth, dx, dy, zoom)
                AddTr(pth, dx, dy, zoom)
                If Selected Then
                    g.DrawPath(pen, pth)
                ElseIf Not m_Outline Is Nothing AndAlso m_Outline.Enabled Then
                    If Not m_Outline.Gradient Is Nothing AndAlso m_Outline.Gradient.Enabled Then
                        ' GetOutline creates a new Pen that this Using disposes. It can return
                        ' Nothing, and in that case no stroke is drawn.
                        Using ppen As Pen = GetOutline(pth, dx, dy, zoom)
                            If ppen IsNot Nothing Then
                                g.DrawPath(ppen, pth)
                            End If
                        End Using
                    Else
                        g.DrawPath(pen, pth)
                    End If
                End If
            End Using

        End Using
    End Sub
    ''' <summary>
    ''' This has the same logic as the Graphics overload, but strokes onto an SvgNet GdiGraphics
    ''' target.
    ''' </summary>
    Protected Sub DrawOutline(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using pen As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            pen.DashStyle = Me.DashStyle : pen.DashCap = Me.DashCap

            If Selected Then
                pen.Color = Color.Red
                pen.Color = FromArgb(pen.Color, 120)
                pen.Width += 1
            End If


            Using pth As New GraphicsPath
                AddGp(pth, dx, dy, zoom)
                AddTr(pth, dx, dy, zoom)
                If Selected Then
                    g.DrawPath(pen, pth)
                ElseIf Not m_Outline Is Nothing AndAlso m_Outline.Enabled Then
                    If Not m_Outline.Gradient Is Nothing AndAlso m_Outline.Gradient.Enabled Then
                        Using ppen As Pen = GetOutline(pth, dx, dy, zoom)
                            If ppen IsNot Nothing Then
                                g.DrawPath(ppen, pth)
                            End If
                        End Using
                    Else
                        g.DrawPath(pen, pth)
                    End If
                End If
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' This has the same logic again for SvgNet's SvgGraphics target, and it still builds a
    ''' System.Drawing Pen.
    ''' </summary>
    Protected Sub DrawOutline(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using pen As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
            pen.DashStyle = Me.DashStyle : pen.DashCap = Me.DashCap
            If Selected Then
                pen.Color = Color.Red
                pen.Color = FromArgb(pen.Color, 120)
                pen.Width += 1
            End If

            Using pth As New GraphicsPath
                AddGp(pth, dx, dy, zoom)
                AddTr(pth, dx, dy, zoom)
                If Selected Then
                    g.DrawPath(pen, pth)
                ElseIf Not m_Outline Is Nothing AndAlso m_Outline.Enabled Then
                    If Not m_Outline.Gradient Is Nothing AndAlso m_Outline.Gradient.Enabled Then
                        Using ppen As Pen = GetOutline(pth, dx, dy, zoom)
                            If ppen IsNot Nothing Then
                                g.DrawPath(ppen, pth)
                            End If
                        End Using
                    Else
                        g.DrawPath(pen, pth)
                    End If
                End If
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' This builds a gradient pen, or returns Nothing when the outline or its gradient is missing
    ''' or disabled. A positive gradient Length gives a square brush area of Length by Length.
    ''' Otherwise the area is the bounding box widened by GetDimX and GetDimY on each side and
    ''' zoomed: X=10, X1=110, GetDimX=5 and zoom 2 give sW=(100+10)*2=220.
    ''' </summary>
    Protected Function GetOutline(ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single) As Pen
        If Not m_Outline Is Nothing AndAlso Not m_Outline.Gradient Is Nothing AndAlso m_Outline.Gradient.Enabled Then
            Dim sW As Single
            Dim sH As Single

            If m_Outline.Gradient.Length > 0 Then
                sW = m_Outline.Gradient.Length
                sH = m_Outline.Gradient.Length
            Else
                sW = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                sH = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
            End If

            ' The linear brush runs from FromArgb() to EndColor at EndAlpha along Angle. Its
            ' origin is the top-left corner pulled out by GetDimX and GetDimY, offset by dx and
            ' dy, and zoomed.
            If m_Outline.Gradient.BrushType = Gradient.BrushTypes.Linear Then
                Using br As New LinearGradientBrush( _
                  New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, sW, sH), _
                  FromArgb(), FromArgb(m_Outline.Gradient.EndColor, m_Outline.Gradient.EndAlpha), _
                  m_Outline.Gradient.Angle, True)

                    ' This peaks the end colour at EndColorPosition with 95% intensity, and it
                    ' runs before any custom Blend or ColorBlend is applied.
                    br.SetBlendTriangularShape(m_Outline.Gradient.EndColorPosition, 0.95)

                    ' Any exception inside this block skips every remaining step, including
                    ' WrapMode, but the partly configured brush is still turned into a pen.
                    Try

                        Dim Blend As Blend
                        If Not m_Outline.Gradient.Blend.IsEmpty Then
                            Blend = New Blend
                            Blend.Factors = m_Outline.Gradient.Blend.Factors
                            Blend.Positions = m_Outline.Gradient.Blend.Positions
                            br.Blend = Blend
                        End If

                        Dim cblend As ColorBlend
                        If Not m_Outline.Gradient.ColorBlend.IsEmpty Then
                            cblend = New ColorBlend
                            cblend.Positions = m_Outline.Gradient.ColorBlend.Positions
                            cblend.Colors = m_Outline.Gradient.ColorBlend.Colors
                            br.InterpolationColors = cblend
                        End If

                        ' LinearColors replaces the start and end colours that were given to the
                        ' constructor.
                        If Not m_Outline.Gradient.Colors Is Nothing AndAlso m_Outline.Gradient.Colors.Count > 0 Then
                            br.LinearColors = m_Outline.Gradient.Colors
                        End If

                        br.WrapMode = m_Outline.Gradient.WrapMode

                    Catch ex As Exception

                    End Try

                    Return New Pen(br, Me.scaledPenWidth(zoom))
                End Using
            ElseIf m_Outline.Gradient.BrushType = Gradient.BrushTypes.Path Then

                ' The path brush radiates from the outline's own path toward CenterColor.
                ' Gradient.Colors become the surround colours instead of the linear end colours.
                Using br As New PathGradientBrush(Path)
                    br.SetBlendTriangularShape(m_Outline.Gradient.EndColorPosition, 0.95)

                    br.CenterColor = m_Outline.Gradient.CenterColor

                    Try

                        Dim Blend As Blend
                        If Not m_Outline.Gradient.Blend.IsEmpty Then
                            Blend = New Blend
                            Blend.Factors = m_Outline.Gradient.Blend.Factors
                            Blend.Positions = m_Outline.Gradient.Blend.Positions
                            br.Blend = Blend
                        End If

                        Dim cblend As ColorBlend
                        If Not m_Outline.Gradient.ColorBlend.IsEmpty Then
                            cblend = New ColorBlend
                            cblend.Positions = m_Outline.Gradient.ColorBlend.Positions
                            cblend.Colors = m_Outline.Gradient.ColorBlend.Colors
                            br.InterpolationColors = cblend
                        End If

                        If Not m_Outline.Gradient.Colors Is Nothing AndAlso m_Outline.Gradient.Colors.Count > 0 Then
                            br.SurroundColors = m_Outline.Gradient.Colors
                        End If

                        br.WrapMode = m_Outline.Gradient.WrapMode

                    Catch ex As Exception

                    End Try

                    Return New Pen(br, Me.scaledPenWidth(zoom))
                End Using
            Else
                ' For any other brush type, this is the plain linear gradient with TileFlipXY
                ' wrapping and no custom blends.
                Using br As New LinearGradientBrush( _
           New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, sW, sH), _
           FromArgb(), FromArgb(m_Outline.Gradient.EndColor, m_Outline.Gradient.EndAlpha), _
           m_Outline.Gradient.Angle, True)

                    br.SetBlendTriangularShape(m_Outline.Gradient.EndColorPosition, 0.95)

                    br.WrapMode = WrapMode.TileFlipXY
                    Return New Pen(br, Me.scaledPenWidth(zoom))
                End Using
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' This builds the transformed geometry in a temporary path and appends it to gp, connecting it
    ''' to gp's last figure. Callers use it to collect several shapes into one path.
    ''' </summary>
    Public Sub AddGraphPath(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Using p As New GraphicsPath
            AddGp(p, dx, dy, zoom)
            AddTr(p, dx, dy, zoom)
            gp.AddPath(p, True)
        End Using
    End Sub
    ''' <summary>
    ''' The base class only records the path. Overrides add the figures, and they must do so before
    ''' AddTr runs, because AddTr transforms whatever the path already holds.
    ''' </summary>
    Public Overridable Sub AddGp(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Me.m_ShapeGP = gp
    End Sub
    ''' <summary>
    ''' This leaves the path untouched when nothing is rotated, sheared, warped, mirrored or
    ''' flattened. The rotation centre uses integer halves in zoomed canvas coordinates: X=10,
    ''' X1=111, dx=0 and zoom=1 give a centre X of 10+101\2=60.
    ''' </summary>
    Public Overridable Sub AddTr(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim centerP As New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom)
        If m_Rotation = 0 AndAlso CanShear() = False AndAlso CanWarp() = False AndAlso CanMirror() = False AndAlso m_Flatten = False Then Exit Sub

        Using m As New Matrix
            If m_Rotation <> 0 Then
                m.RotateAt(m_Rotation, centerP)
            End If

            If m_Flatten Then
                ' Flattening is applied to gp at once, before the matrix is built or applied.
                gp.Flatten(Nothing, m_Flatness)
            End If

            ' The mirror steps are appended after the rotation. They move the centre to the
            ' origin, negate the chosen axis and move it back, so the flip happens in place around
            ' the bounding-box centre.
            If Me.m_xMirror OrElse Me.m_yMirror Then
                m.Translate(-(X + Me.Width \ 2 + dx) * zoom, -(Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
                If Me.m_xMirror Then m.Scale(-1, 1, MatrixOrder.Append)
                If Me.m_yMirror Then m.Scale(1, -1, MatrixOrder.Append)
                m.Translate((X + Me.Width \ 2 + dx) * zoom, (Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
            End If

            If CanShear() Then
                ' These translations use the default Prepend order. With a Prepend shear order,
                ' points are sheared about the zoomed top-left corner before the rotation and
                ' mirror take effect.
                m.Translate((X + dx) * zoom, (Y + dy) * zoom)
                m.Shear(Me.Shear.X, Me.Shear.Y, Me.Shear.Order)
                m.Translate(-(X + dx) * zoom, -(Y + dy) * zoom)
            End If

            gp.Transform(m)

            ' A failing Warp call is swallowed, which leaves the path transformed but unwarped.
            Try
                If CanWarp() Then
                    gp.Warp(m_Warp.ToPointArray, m_Warp.Rect, m, m_Warp.WarpMode, m_Warp.Flatness)
                End If
            Catch ex As Exception
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' This warps gp without checking Enabled or IsEmpty and without catching exceptions.
    ''' </summary>
    Public Sub AddWarp(ByVal Warp As Warp, ByVal gp As GraphicsPath, ByVal Matrix As Matrix)
        gp.Warp(Warp.ToPointArray, Warp.Rect, Matrix, Warp.WarpMode, Warp.Flatness)
    End Sub
    ''' <summary>
    ''' This builds the transform onto the caller's Matrix, or onto a new one, and returns it
    ''' instead of applying it. Only the flattening and the warp change gp itself. It returns the
    ''' argument unchanged, possibly Nothing, when no transform applies.
    ''' </summary>
    Public Function AddMx(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single, Optional ByVal Matrix As Matrix = Nothing) As Drawing2D.Matrix
        Dim centerP As New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom)
        If m_Rotation = 0 AndAlso CanShear() = False AndAlso CanWarp() = False AndAlso CanMirror() = False AndAlso m_Flatten = False Then Return Matrix

        If Matrix Is Nothing Then Matrix = New Matrix

        If m_Rotation <> 0 Then
            Matrix.RotateAt(m_Rotation, centerP)
        End If

        If m_Flatten Then
            ' The Flatten call receives the matrix as built so far, which at this point holds only
            ' the rotation.
            gp.Flatten(Matrix, m_Flatness)
        End If

        If Me.m_xMirror OrElse Me.m_yMirror Then
            Matrix.Translate(-(X + Me.Width \ 2 + dx) * zoom, -(Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
            ' Multiplying by these matrices flips the x or y axis, the same effect as the Scale
            ' calls in AddTr.
            If Me.m_xMirror Then Matrix.Multiply(New Matrix(-1, 0, 0, 1, 0, 0), MatrixOrder.Append)
            If Me.m_yMirror Then Matrix.Multiply(New Matrix(1, 0, 0, -1, 0, 0), MatrixOrder.Append)
            Matrix.Translate((X + Me.Width \ 2 + dx) * zoom, (Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
        End If

        If CanShear() Then
            ' Here the shear pivot is the unzoomed (X, Y), without dx, dy or zoom.
            Matrix.Translate(X, Y)
            Matrix.Shear(Me.Shear.X, Me.Shear.Y, Me.Shear.Order)
            Matrix.Translate(-X, -Y)
        End If

        If CanWarp() Then
            Try
                gp.Warp(m_Warp.ToPointArray, m_Warp.Rect, Matrix, m_Warp.WarpMode, m_Warp.Flatness)
            Catch ex As Exception
            End Try
        End If

        Return Matrix
    End Function
    ''' <summary>
    ''' This is the matrix-returning form of AddTr. It ignores m_Flatten, both in its early return
    ''' and in its steps. Its warp acts on the stored ShapeGP, so it only has an effect after AddGp
    ''' has stored a path.
    ''' </summary>
    Public Overridable Function AddTr(ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single, Optional ByVal Matrix As Matrix = Nothing) As Drawing2D.Matrix
        Dim centerP As New PointF((Me.X + dx + (Me.X1 - Me.X) \ 2) * zoom, (Me.Y + dy + (Me.Y1 - Me.Y) \ 2) * zoom)
        If m_Rotation = 0 AndAlso CanShear() = False AndAlso CanWarp() = False AndAlso CanMirror() = False Then Return Matrix

        If Matrix Is Nothing Then Matrix = New Drawing2D.Matrix

        If m_Rotation <> 0 Then
            Matrix.RotateAt(m_Rotation, centerP)
        End If

        If Me.m_xMirror OrElse Me.m_yMirror Then
            Matrix.Translate(-(X + Me.Width \ 2 + dx) * zoom, -(Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
            If Me.m_xMirror Then Matrix.Scale(-1, 1, MatrixOrder.Append)
            If Me.m_yMirror Then Matrix.Scale(1, -1, MatrixOrder.Append)
            Matrix.Translate((X + Me.Width \ 2 + dx) * zoom, (Y + Me.Height \ 2 + dy) * zoom, MatrixOrder.Append)
        End If

        If CanShear() Then
            Matrix.Translate((X + dx) * zoom, (Y + dy) * zoom)
            Matrix.Shear(Me.Shear.X, Me.Shear.Y, Me.Shear.Order)
            Matrix.Translate(-(X + dx) * zoom, -(Y + dy) * zoom)
        End If

        If CanWarp() Then
            Try
                If ShapeGP IsNot Nothing Then
                    ShapeGP.Warp(m_Warp.ToPointArray, m_Warp.Rect, Matrix, m_Warp.WarpMode, m_Warp.Flatness)
                End If
            Catch ex As Exception
            End Try
        End If
        Return Matrix
    End Function
    ''' <summary>
    ''' The base class returns Nothing, which means the shape has no members to release.
    ''' </summary>
    Public Overridable Function DeGroup() As Shapes
        Return Nothing
    End Function
    ''' <summary>
    ''' The selection hooks, AfterLoad and CommitRotate below do nothing in the base class.
    ''' </summary>
    Public Overridable Sub [Select]()

    End Sub

    Public Overridable Sub [Select](ByVal r As RichTextBox)

    End Sub
    Public Overridable Sub [Select](ByVal sX As Integer, ByVal sY As Integer, ByVal eX As Integer, ByVal eY As Integer)

    End Sub
    Public Overridable Sub DeSelect()

    End Sub
    Public Overridable Sub AfterLoad()


    End Sub
    Public Overridable Sub CopyFrom(ByVal Shape As Shape)

    End Sub
    ''' <summary>
    ''' This makes a deep copy through a binary round trip, so the Undo snapshot is cloned too.
    ''' ShapeGP comes back as Nothing.
    ''' </summary>
    Public Overridable Function Copy() As Shape
        Return Shape.Deserialize(Me.Serialize())
    End Function
    ''' <summary>
    ''' This copies style, rotation, flattening, shear, warp and group-resize modes from the given
    ''' shape. It does not copy position, size, mirror flags, the lock or selection. Setting Name
    ''' raises onChanged on this shape.
    ''' </summary>
    Public Overridable Sub Copy(ByVal Shape As Shape)
        Me.m_Outline = Shape.m_Outline.Copy
        Me.m_Rotation = Shape.m_Rotation
        Me.m_Flatten = Shape.m_Flatten
        Me.m_Flatness = Shape.m_Flatness
        If Not Shape.m_Shear Is Nothing Then
            Me.m_Shear = Shape.m_Shear.Copy
        End If
        If Not Shape.m_Warp Is Nothing Then
            Me.m_Warp = Shape.m_Warp.Copy
        End If
        With Me
            .Name = Shape.Name
            .PenColor = Shape.PenColor
            .PenWidth = Shape.PenWidth
            .Alpha = Shape.Alpha
            .DashStyle = Shape.DashStyle
            .DashCap = Shape.DashCap
            .OnGrpXRes = Shape.OnGrpXRes
            .OnGrpX1Res = Shape.OnGrpX1Res
            .OnGrpYRes = Shape.OnGrpYRes
            .OnGrpY1Res = Shape.OnGrpY1Res
        End With
    End Sub
    ''' <summary>
    ''' This snaps only the start coordinates, by integer division, and they take effect at the next
    ''' Move or redim. With gridsize 10, startX 37 becomes 30 and -7 becomes 0, because \ truncates
    ''' toward zero. A gridsize of 0 throws.
    ''' </summary>
    Public Overridable Sub Fit2grid(ByVal gridsize As Integer)
        startX = gridsize * (startX \ gridsize)
        startY = gridsize * (startY \ gridsize)
        startX1 = gridsize * (startX1 \ gridsize)
        startY1 = gridsize * (startY1 \ gridsize)
    End Sub
    Public Overridable Sub CommitRotate(ByVal x As Single, ByVal y As Single)

    End Sub
    ''' <summary>
    ''' The angle from _rotate is truncated, so 47.9 degrees is stored as 47.
    ''' </summary>
    Public Overridable Sub Rotate(ByVal x As Single, ByVal y As Single)
        Dim ang As Single = _rotate(x, y)
        m_Rotation = CInt(System.Math.Truncate(ang))
    End Sub

    ''' <summary>
    ''' This rotates the point about the origin, not about the shape's centre, and the angle is in
    ''' degrees. CInt rounds the result, so (10,0) rotated by 90 gives (0,10).
    ''' </summary>
    Protected Function Rotate(ByVal p As Point, ByVal RotAng As Integer) As Point
        Dim ang As Double
        Dim rx As Single
        Dim ry As Single

        ang = RotAng * Math.PI / 180
        Dim sinus As Double = Math.Sin(ang)
        Dim cosinus As Double = Math.Cos(ang)

        rx = p.X * cosinus - p.Y * sinus
        ry = p.Y * cosinus + p.X * sinus

        Return New Point(CInt(rx), CInt(ry))
    End Function
    Protected Function Rotate(ByVal p As PointF, ByVal RotAng As Integer) As PointF
        Dim ang As Double
        Dim rx As Single
        Dim ry As Single

        ang = RotAng * Math.PI / 180
        Dim sinus As Double = Math.Sin(ang)
        Dim cosinus As Double = Math.Cos(ang)

        rx = p.X * cosinus - p.Y * sinus
        ry = p.Y * cosinus + p.X * sinus

        Return New PointF(rx, ry)
    End Function
    ''' <summary>
    ''' Only the supplied point is rotated about the origin and used as the new location. The
    ''' rectangle's own location is ignored and its size is kept.
    ''' </summary>
    Public Function Rotate(ByVal Rectangle As Rectangle, ByVal Point As Point, ByVal Angle As Integer) As Rectangle
        Return New Rectangle(Rotate(Point, Angle), Rectangle.Size)
    End Function
    Public Function Rotate(ByVal Rectangle As RectangleF, ByVal Point As PointF, ByVal Angle As Integer) As RectangleF
        Return New RectangleF(Rotate(Point, Angle), Rectangle.Size)
    End Function

    ''' <summary>
    ''' This returns the clockwise screen angle of (px,py) around the bounding-box centre, in the
    ''' range 0 to 360, with 0 pointing up. Right of the centre gives 90, below gives 180 and left
    ''' gives 270. A point 10 right and 10 down gives 90+45=135.
    ''' </summary>
    Protected Function _rotate(ByVal px As Single, ByVal py As Single) As Single
        Dim ang As Single = 0
        Dim angleFix As Single = 0

        Dim c As Point = New Point(X + (X1 - X) \ 2, Y + (Y1 - Y) \ 2)
        Dim newX As Single
        Dim newY As Single
        newX = px - c.X
        newY = py - c.Y

        angleFix = 0

        ang = 0
        ' A zero denominator in these Single divisions yields Infinity rather than an error. A
        ' point straight right (newY=0) therefore reaches the last branch with Atan(Infinity),
        ' which gives 90.
        If newX > 0 And newY > 0 Then
            angleFix = 90
            ang = Math.Abs(Math.Atan(newY / newX) * 180 / Math.PI)
        ElseIf newX <= 0 And newY >= 0 Then
            angleFix = 180
            If newY > 0 Then
                ang = Math.Abs(Math.Atan(newX / newY) * 180 / Math.PI)
            ElseIf newY = 0 Then
                angleFix = 270
            End If
        ElseIf newX < 0 And newY < 0 Then
            angleFix = 270
            ang = Math.Abs(Math.Atan(newY / newX) * 180 / Math.PI)
        Else
            angleFix = 0
            ang = Math.Abs(Math.Atan(newX / newY) * 180 / Math.PI)
        End If
        Dim angle As Single = 0.0F
        angle = angleFix + ang
        Return angle
    End Function
    ''' <summary>
    ''' The corner order is top-left, top-right, bottom-left, bottom-right, which is the
    ''' destination-point order GraphicsPath.Warp expects.
    ''' </summary>
    Public Function GetPoints(ByVal Rectangle As Rectangle) As Point()
        Dim p(3) As Point
        p(0) = New Point(Rectangle.Left, Rectangle.Top)
        p(1) = New Point(Rectangle.Right, Rectangle.Top)
        p(2) = New Point(Rectangle.Left, Rectangle.Bottom)
        p(3) = New Point(Rectangle.Right, Rectangle.Bottom)
        Return p
    End Function
    Public Function GetPoints(ByVal Rectangle As RectangleF) As PointF()
        Dim p(3) As PointF
        p(0) = New PointF(Rectangle.Left, Rectangle.Top)
        p(1) = New PointF(Rectangle.Right, Rectangle.Top)
        p(2) = New PointF(Rectangle.Left, Rectangle.Bottom)
        p(3) = New PointF(Rectangle.Right, Rectangle.Bottom)
        Return p
    End Function
    ''' <summary>
    ''' Subtracting the negated size adds (dx,dy) to each element in place, so (5,5) with dx=3 and
    ''' dy=-2 becomes (8,3).
    ''' </summary>
    Public Sub Offset(ByRef Points As Point(), ByVal dx As Integer, ByVal dy As Integer)
        For i As Integer = LBound(Points) To UBound(Points)
            Dim p As Point = Points(i)
            p = Point.Subtract(p, New Size(-dx, -dy))
            Points(i) = p
        Next
    End Sub
    Public Sub Offset(ByRef Points As PointF(), ByVal dx As Single, ByVal dy As Single)
        For i As Integer = LBound(Points) To UBound(Points)
            Dim p As PointF = Points(i)
            p = PointF.Subtract(p, New SizeF(-dx, -dy))
            Points(i) = p
        Next
    End Sub

    ''' <summary>
    ''' Unlike Copy(Shape), this also copies both corners and the start coordinates. It still skips
    ''' mirror flags, the lock and the double-click flag. Setting Name raises onChanged on [to].
    ''' </summary>
    Protected Sub Copy(ByVal from As Shape, ByVal [to] As Shape)
        [to].Name = from.Name
        [to].m_Outline = from.m_Outline.Copy
        [to].m_Rotation = from.m_Rotation
        [to].m_Flatten = from.m_Flatten
        [to].m_Flatness = from.m_Flatness
        If Not from.m_Shear Is Nothing Then
            [to].m_Shear = from.m_Shear.Copy
        End If
        If Not from.m_Warp Is Nothing Then
            [to].m_Warp = from.m_Warp.Copy
        End If
        [to].X = from.X
        [to].X1 = from.X1
        [to].Y = from.Y
        [to].Y1 = from.Y1
        [to].startX = from.startX
        [to].startX1 = from.startX1
        [to].startY = from.startY
        [to].startY1 = from.startY1
        [to].Alpha = from.Alpha
        [to].DashStyle = from.DashStyle
        [to].DashCap = from.DashCap
        [to].PenColor = from.PenColor
        [to].PenWidth = from.PenWidth
        [to]._onGroupX1Res = from._onGroupX1Res
        [to]._onGroupXRes = from._onGroupXRes
        [to]._onGroupY1Res = from._onGroupY1Res
        [to]._onGroupYRes = from._onGroupYRes
    End Sub
    ''' <summary>
    ''' This returns the truncated Euclidean distance, so (0,0) to (3,4) gives 5 and (0,0) to (1,1)
    ''' gives 1.
    ''' </summary>
    Protected Function Dist(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer) As Integer
        Return CInt(System.Math.Truncate(System.Math.Sqrt((x - x1) ^ 2 + (y - y1) ^ 2)))
    End Function
    ''' <summary>
    ''' This subtracts v from each channel and clamps the result to 0 through 255, so a negative v
    ''' lightens. For example, (200,10,100) with v=50 gives (150,0,50). Alpha is clamped to the same
    ''' range.
    ''' </summary>
    Protected Function dark(ByVal c As Color, ByVal v As Integer, ByVal a As Integer) As Color
        Dim rred, rgreen, rblue As Integer
        rred = c.R : rred -= v : If rred < 0 Then rred = 0
        If rred > 255 Then rred = 255
        rgreen = c.G : rgreen -= v : If rgreen < 0 Then rgreen = 0
        If rgreen > 255 Then rgreen = 255
        rblue = c.B : rblue -= v : If rblue < 0 Then rblue = 0
        If rblue > 255 Then rblue = 255
        If a > 255 Then a = 255
        If a < 0 Then a = 0
        Return Color.FromArgb(a, rred, rgreen, rblue)
    End Function
    ''' <summary>
    ''' Lines use an elliptical tolerance: the point hits when its distances to both ends add up to
    ''' less than the length plus 7. For (0,0)-(100,0), the point (50,10) gives 50+50&lt;107 and
    ''' hits, while (50,30) gives 58+58 and misses.
    ''' </summary>
    Public Overridable Function Contains(ByVal px As Integer, ByVal py As Integer) As Boolean
        Dim n As Boolean = False
        If TypeOf Me Is AbstractSel Then
            Dim sel As AbstractSel = CType(Me, AbstractSel)
            n = (Not sel.Shape Is Nothing) AndAlso (TypeOf sel.Shape Is Line)
            sel = Nothing
        Else
            n = TypeOf Me Is Line
        End If
        If n Then
            Dim d1 As Integer = Dist(px, py, X, Y) + Dist(px, py, X1, Y1)
            Dim d2 As Integer = Dist(X1, Y1, X, Y) + 7
            Return d1 < d2

        Else
            ' Rectangle.Contains includes the left and top edges but excludes the right and bottom
            ' ones. It is always False if X1<X or Y1<Y, because the width or height is then
            ' negative.
            Dim rect As New Rectangle(Me.X, Me.Y, Me.X1 - Me.X, Me.Y1 - Me.Y)
            With rect
                Return .Contains(px, py)
            End With
        End If
    End Function

    ''' <summary>
    ''' The offsets are subtracted from the start baseline, not from the current corners, so
    ''' repeated calls during one drag do not accumulate. A positive offset moves the shape left or
    ''' up.
    ''' </summary>
    Public Overridable Sub Move(ByVal OffsetX As Integer, ByVal OffsetY As Integer)
        If m_Locked Then Exit Sub
        X = startX - OffsetX
        Y = startY - OffsetY
        X1 = startX1 - OffsetX
        Y1 = startY1 - OffsetY
    End Sub
    ''' <summary>
    ''' This moves through PosX and PosY, so a locked shape does not move and endMoveRedim runs
    ''' twice. The saved Width and Height are then written back.
    ''' </summary>
    Public Overridable Sub Move(ByVal Point As Point)
        Dim d As New Size(Me.Width, Me.Height)
        PosX = Point.X
        PosY = Point.Y
        Width = d.Width
        Height = d.Height
    End Sub
    ''' <summary>
    ''' The handle names are compass points. Each one moves the matching edges from the start
    ''' baseline by px and py, and an unknown name moves nothing.
    ''' </summary>
    Overridable Sub [redim](ByVal px As Integer, ByVal py As Integer, ByVal redimSt As String)
        If m_Locked Then Exit Sub
        Select Case redimSt
            Case "NW"
                X = startX + px
                Y = startY + py
            Case "N"
                Y = startY + py
            Case "NE"
                X1 = startX1 + px
                Y = startY + py
            Case "E"
                X1 = startX1 + px
            Case "SE"
                X1 = startX1 + px
                Y1 = startY1 + py
            Case "S"
                Y1 = startY1 + py
            Case "SW"
                X = startX + px
                Y1 = startY1 + py
            Case "W"
                X = startX + px
        End Select

        Dim n As Boolean = False
        If TypeOf Me Is AbstractSel Then
            Dim sel As AbstractSel = CType(Me, AbstractSel)
            n = (Not sel.Shape Is Nothing) AndAlso (TypeOf sel.Shape Is Line)
            sel = Nothing
        Else
            n = TypeOf Me Is Line
        End If

        ' Shapes other than lines never collapse or invert. Dragging the W handle of X=50, X1=100
        ' by px=70 gives X=120, which forces X1 to 130, a width of 10.
        If Not n Then
            If X1 <= X Then
                X1 = X + 10
            End If
            If Y1 <= Y Then
                Y1 = Y + 10
            End If
        End If
    End Sub
#End Region

#Region "STATIC"
    ''' <summary>
    ''' These are Shared, so one DPI pair applies to every shape, and BinaryFormatter does not
    ''' serialize them.
    ''' </summary>
    Public Shared m_dpix As Single
    Public Shared m_dpiy As Single

    ''' <summary>
    ''' This serializes the whole object graph, including Undo, through BinaryFormatter. It returns
    ''' Nothing when the license check fails.
    ''' </summary>
    Public Function Serialize() As Byte()
        If Not License.CheckLicense() Then Return Nothing
        Using ms As New IO.MemoryStream
            Dim bin As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bin.Serialize(ms, Me)
            Return ms.ToArray
        End Using
    End Function
    ''' <summary>
    ''' The text is decoded as Base64 first, and malformed text makes Convert.FromBase64String throw
    ''' a FormatException.
    ''' </summary>
    Public Shared Function Deserialize(ByVal Base64 As String) As Shape
        Dim b() As Byte = Convert.FromBase64String(Base64)
        Return Deserialize(b)
    End Function
    ''' <summary>
    ''' This returns Nothing when the license check fails. Otherwise the stream is read by
    ''' BinarySerializer.DeSerialize.
    ''' </summary>
    Public Shared Function Deserialize(ByVal Bytes As Byte()) As Shape
        If Not License.CheckLicense() Then Return Nothing
        Dim o As Shape = Nothing
        Using ms As New IO.MemoryStream(Bytes)
            o = BinarySerializer.DeSerialize(Of Shape)(ms)
        End Using
        Return o
    End Function
#End Region

#Region "SELECTION AND UNDO"
    ''' <summary>
    ''' This flag selects the red highlight pen in DrawOutline, and both constructors set it.
    ''' </summary>
    <Browsable(False)> _
    Public Property Selected As Boolean
    ''' <summary>
    ''' This is another Shape instance. Its backing field is serialized, so Copy() and Serialize
    ''' carry it along.
    ''' </summary>
    <Browsable(False)> _
    Public Property Undo As Shape
#End Region

End Class
