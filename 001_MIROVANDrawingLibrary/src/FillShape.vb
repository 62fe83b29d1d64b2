' Adds fill, gradient, hatch, image and drop-shadow painting to Shape, and renders the result to a
' System.Drawing Graphics, an SvgNet GdiGraphics or an SvgGraphics through three parallel overload
' families of Draw, DrawImage and DrawShadow. Each Draw builds the shape path with AddGp and
' AddTr, then paints in a fixed order: an outline set to Behind, the shadow, then either the fill
' brush with the image or the hatch with the image, and finally an outline that is not Behind.
' GetFill turns Filled, FillColor, Alpha and FillGradient into a new brush that the caller owns
' and disposes. DrawShadow repeats the same brush logic on a shifted copy of the path, and
' DrawImage rasterises the fill image at Width by Height before flipping, keying out and clipping
' it. The class also copies its appearance settings between shapes and releases the fill Bitmap on
' Dispose.
Imports SvgNet.SvgGdi
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Serialization

#Region "FillShape Class"

''' <summary>
''' The FillShape Base Class
''' </summary>
<Serializable()> _
Public Class FillShape
    Inherits Shape
    Implements IDisposable


#Region " IDisposable Support "
    ''' <summary>
    ''' Marked NonSerialized, so a binary-deserialized shape always starts with this flag False,
    ''' even if the shape it was saved from had been disposed.
    ''' </summary>
    <NonSerialized()> _
    Private mblnDisposed As Boolean = False

    ' This Code Added by Visual Basic to correctly implement the disposable pattern.

    ' Do not change this code.  Put cleanup code in Dispose(ByVal Disposing As Boolean) below.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal Disposing As Boolean) below.
        Dispose(True)
        ' Skips finalization for this instance, because Dispose(True) has already done the
        ' cleanup.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Guarded by mblnDisposed, so a second call returns at once and never disposes the Bitmap
    ''' twice. With Disposing False only the flag is set and the Bitmap is left untouched.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
        If mblnDisposed Then Return
        If Disposing Then 'if is Disposing is True then release all Manual resuorces
            ' Only the fill image is released here. Because the two-shape Copy shares the Bitmap
            ' between shapes, this also disposes the image of every shape it was copied to or from.
            If (Not (m_Image) Is Nothing) Then
                m_Image.Dispose()
                ' Clearing the field makes Image return Nothing afterwards, so the Image checks in
                ' Draw skip the released Bitmap instead of trying to draw it.
                m_Image = Nothing
            End If
        End If

        'Mark object as disposed
        mblnDisposed = True

    End Sub

    ''' <summary>
    ''' Hidden from the XML serializer and the property grid. It only reports the flag that
    ''' Dispose(Boolean) sets.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public ReadOnly Property Disposed As Boolean
        Get
            Return mblnDisposed
        End Get
    End Property
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Leaves the coordinates at the base defaults and only sets up the fill state.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub

    ''' <summary>
    ''' Passes the two corner points to the base Shape, then applies the same fill defaults as the
    ''' parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Initialize()
    End Sub

    ''' <summary>
    ''' Gives each new shape its own Gradient, Hatch and Shadow objects, so none of them starts as
    ''' Nothing. Copy, GetFill and Draw still guard against Nothing, because the public setters
    ''' accept it.
    ''' </summary>
    Private Sub Initialize()
        'Properties
        m_FillColor = Color.Transparent
        m_FillGradient = New Gradient
        m_Hatch = New Hatch
        m_Shadow = New Shadow
        ' The WrapMode property starts at TileFlipXY. The fill colour starts Transparent, which
        ' also makes the default hatch background see-through.
        m_WrapMode = WrapMode.TileFlipXY
    End Sub

#End Region


#Region " Properties "

    ''' <summary>
    ''' Painted only when Filled is False and the hatch is Enabled. Draw gives Filled precedence, so
    ''' a filled shape never shows its hatch.
    ''' </summary>
    <DescriptionAttribute("The Shape is Filled with a Hatch Pattern."), _
  Category("Appearance")> _
    Public Overridable Property Hatch() As Hatch
        Get
            Return m_Hatch
        End Get
        Set(ByVal value As Hatch)
            ' Every setter here stores the value first and then calls OnChanged, so listeners read
            ' the new value. Assigning an equal value still raises it.
            m_Hatch = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The assigned Bitmap is stored by reference and becomes this shape's to release, because
    ''' Dispose(True) calls its Dispose.
    ''' </summary>
    <DescriptionAttribute("The Fill Image for the Shape."), _
     Category("Appearance"), TypeConverter(GetType(ImagePropertiesConverter))> _
    Public Property Image() As System.Drawing.Bitmap
        Get
            Return m_Image
        End Get
        Set(ByVal value As System.Drawing.Bitmap)
            m_Image = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Handed to the PictureBox in DrawImage as BackgroundImageLayout, so each layout value places
    ''' the image as it would for a WinForms control background. The default is Stretch.
    ''' </summary>
    <DescriptionAttribute("The Layout for the Image Shape."), _
    DisplayName("Image Layout"), _
    Category("Appearance")> _
    Public Property ImageLayout() As ImageLayout
        Get
            Return m_ImageLayout
        End Get
        Set(ByVal value As ImageLayout)
            m_ImageLayout = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Applied to the rasterised bitmap in DrawImage after the layout step. A rotating value swaps
    ''' that bitmap's width and height, and the bitmap is then stretched back over the shape's
    ''' bounds.
    ''' </summary>
    <DescriptionAttribute("The Flip of the Image Shape."), _
     DisplayName("Image Flip"), _
     Category("Appearance")> _
    Public Property ImageFlip() As RotateFlipType
        Get
            Return m_ImageFlip
        End Get
        Set(ByVal value As RotateFlipType)
            m_ImageFlip = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Draw reads Behind on every call to paint the outline either before the shadow and fill, or
    ''' after everything else. Nothing skips the outline entirely.
    ''' </summary>
    <DisplayName("Outline"), _
     DescriptionAttribute("The Shape Outline."), _
     Category("Appearance")> _
    Public Overridable Overloads Property Outline() As Outline
        Get
            Return m_Outline
        End Get
        Set(ByVal value As Outline)
            m_Outline = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' When True, Draw paints the GetFill brush and then the image, and ignores the hatch. When
    ''' False, GetFill returns Nothing and only an enabled hatch, with its image, is painted.
    ''' </summary>
    <DescriptionAttribute("The Shape is Filled or Unfilled."), _
    Category("Appearance")> _
    Public Overridable Property Filled() As Boolean
        Get
            Return m_Filled
        End Get
        Set(ByVal value As Boolean)
            m_Filled = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Used in three places: as the solid brush colour and as the start colour of a linear
    ''' gradient, both combined with Alpha through FromArgb, and as the hatch background, where
    ''' Alpha is not applied.
    ''' </summary>
    <DescriptionAttribute("The Shape Fill Color."), _
    DisplayName("Fill Color"), _
    Category("Appearance")> _
    Public Overridable Property FillColor() As Color
        Get
            Return m_FillColor
        End Get
        Set(ByVal value As Color)
            m_FillColor = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' GetFill replaces a Nothing value with a new Gradient the first time it builds a brush for a
    ''' filled shape, which raises OnChanged from inside drawing.
    ''' </summary>
    <DescriptionAttribute("The Shape is Filled with a Gradient."), _
    DisplayName("Fill Gradient"), _
    Category("Appearance")> _
    Public Overridable Property FillGradient() As Gradient
        Get
            Return m_FillGradient
        End Get
        Set(ByVal value As Gradient)
            m_FillGradient = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Stored in the inherited m_Rotation. The two-shape Copy assigns it explicitly through this
    ''' property, while the one-shape Copy does not assign it itself.
    ''' </summary>
    <DescriptionAttribute("The Angle of Rotation for the Shape."), _
   DisplayName("Rotation"), _
   Category("Shape")> _
    Public Overloads Property Rotation() As Integer
        Get
            Return m_Rotation
        End Get
        Set(ByVal value As Integer)
            m_Rotation = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Stored, serialized and copied with the shape. The gradient brushes in GetFill and DrawShadow
    ''' take their wrap mode from the Gradient object instead.
    ''' </summary>
    <DescriptionAttribute("The Wrap Mode for the Shape Image."), _
    DisplayName("Wrap Mode"), _
    Category("Appearance"), _
    NotifyParentProperty(True), _
    Browsable(True)> _
    Public Property WrapMode() As WrapMode
        Get
            Return m_WrapMode
        End Get
        Set(ByVal value As WrapMode)
            m_WrapMode = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Draw calls DrawShadow only when this is not Nothing and Enabled. DrawShadow reads Shadow
    ''' without its own null check, so that guard is a precondition for it.
    ''' </summary>
    <DisplayName("Shadow"), _
     DescriptionAttribute("Enable the Shape Shadow."), _
     Category("Appearance")> _
    Public Overridable Property Shadow() As Shadow
        Get
            Return m_Shadow
        End Get
        Set(ByVal value As Shadow)
            m_Shadow = value
            OnChanged()
        End Set
    End Property

#End Region

#Region " Variables "

    ''' <summary>
    ''' Fields without an initializer here are set in Initialize, except m_Filled, which starts
    ''' False so a new shape is unfilled.
    ''' </summary>
    Private m_Filled As Boolean
    Private m_FillColor As Color
    Private m_FillGradient As Gradient
    Private m_Hatch As Hatch
    Private m_Shadow As Shadow
    Private m_Image As System.Drawing.Bitmap
    Private m_ImageLayout As ImageLayout = ImageLayout.Stretch
    Private m_ImageFlip As System.Drawing.RotateFlipType = RotateFlipType.RotateNoneFlipNone
    Private m_WrapMode As WrapMode

#End Region

#Region " Methods "

    ''' <summary>
    ''' Copies one Fill Shape to Another
    ''' </summary>
    Public Overloads Sub Copy(ByVal Shape As FillShape)
        ' Copies the base state first, then each setting through the public setters, so OnChanged
        ' fires once for every assigned property.
        MyBase.Copy(Shape)
        With Me
            .Filled = Shape.Filled
            .FillColor = Shape.FillColor
            ' The Bitmap is duplicated, so each shape holds and disposes its own copy.
            .Image = If(Shape.Image Is Nothing, Nothing, CType(Shape.Image.Clone(), Bitmap))
            .ImageLayout = Shape.ImageLayout
            .ImageFlip = Shape.ImageFlip
            ' A Nothing gradient, hatch or shadow on the source leaves this shape's existing
            ' object in place rather than clearing it. Otherwise the result of the object's own
            ' Copy is assigned, so the two shapes never hold the same instance.
            If Not Shape.FillGradient Is Nothing Then .FillGradient = Shape.FillGradient.Copy()
            If Not Shape.Hatch Is Nothing Then .Hatch = Shape.Hatch.Copy()
            If Not Shape.Shadow Is Nothing Then .Shadow = Shape.Shadow.Copy()
            .WrapMode = Shape.WrapMode
        End With
    End Sub

    ''' <summary>
    ''' Copy Method
    ''' </summary>
    Protected Overloads Sub Copy(ByVal from As FillShape, ByVal [to] As FillShape)
        ' Same copy between two shapes, also assigning Rotation. Image is shared by reference
        ' here.
        MyBase.Copy(from, [to])
        ' Writes into [to] instead of Me, so a subclass can copy between any two FillShape
        ' instances. The same Nothing rule for gradient, hatch and shadow applies.
        [to].Filled = from.Filled
        [to].FillColor = from.FillColor
        [to].Image = from.Image
        [to].ImageLayout = from.ImageLayout
        [to].ImageFlip = from.ImageFlip
        [to].WrapMode = from.WrapMode
        ' Assigned through FillShape's own Rotation property, so OnChanged fires on [to].
        [to].Rotation = from.Rotation
        If Not from.FillGradient Is Nothing Then [to].FillGradient = from.FillGradient.Copy()
        If Not from.Hatch Is Nothing Then [to].Hatch = from.Hatch.Copy()
        If Not from.Shadow Is Nothing Then [to].Shadow = from.Shadow.Copy()
    End Sub

    ''' <summary>
    ''' Static Get Fill Brush Code for Fill Shapes
    ''' </summary>
    Public Shared Function GetFill(ByVal FillShape As FillShape, _
                                   ByVal Path As Drawing2D.GraphicsPath, _
                                   ByVal dx As Integer, _
                                   ByVal dy As Integer, _
                                   ByVal zoom As Single) As Brush

        ' An unfilled shape gets Nothing, and Draw then paints no fill. Any brush returned is new
        ' on each call, so the caller owns it and must dispose it, as Draw does with Using.
        If FillShape.Filled Then
            'Create a new Gradient
            If FillShape.FillGradient Is Nothing Then
                ' Assigned through the property, so drawing mutates the shape. The new Gradient's
                ' Enabled value then decides between the gradient and solid branches.
                FillShape.FillGradient = New Gradient
            End If

            ' A disabled gradient falls through to the Else branch, which returns a solid brush of
            ' FillColor at the shape's Alpha.
            If (Not FillShape.FillGradient Is Nothing) AndAlso FillShape.FillGradient.Enabled Then

                'Get Length if Defined
                Dim cx As Single
                Dim cy As Single
                ' A positive Length gives a square gradient rectangle of that size, used as given
                ' and not multiplied by zoom. Otherwise the rectangle spans the shape plus GetDimX
                ' or GetDimY on each side, scaled by zoom: X=10, X1=110, GetDimX()=5 and zoom=2
                ' give cx=(100+10)*2=220.
                If FillShape.FillGradient.Length > 0 Then
                    cx = FillShape.FillGradient.Length
                    cy = FillShape.FillGradient.Length
                Else
                    cx = (FillShape.X1 - FillShape.X + (2 * FillShape.GetDimX())) * zoom
                    cy = (FillShape.Y1 - FillShape.Y + (2 * FillShape.GetDimY())) * zoom
                End If

                'Create a Gradient Brush
                If FillShape.FillGradient.BrushType = Gradient.BrushTypes.Linear Then

                    ' The rectangle starts GetDimX and GetDimY before the shape's corner, shifted
                    ' by dx and dy and scaled by zoom: X=10, GetDimX()=5, dx=0 and zoom=2 put its
                    ' left edge at 10. It is built from X and Y rather than from Path, and only
                    ' Angle sets the direction. A zero cx or cy makes the LinearGradientBrush
                    ' constructor throw, and that call sits outside the Try.
                    Dim r As New RectangleF(((FillShape.X - FillShape.GetDimX()) + dx) * zoom, _
                                            ((FillShape.Y - FillShape.GetDimY()) + dy) * zoom, _
                                            cx, _
                                            cy)

                    'Create a New Gradient Brush
                    Dim gbr As New LinearGradientBrush(r, _
                                                       FillShape.FromArgb(FillShape.FillColor, FillShape.Alpha), _
                                                       FillShape.FromArgb(FillShape.FillGradient.EndColor, FillShape.FillGradient.EndAlpha), _
                                                       FillShape.FillGradient.Angle, _
                                                       True)

                    ' Peaks the end colour at EndColorPosition, a fraction from 0 to 1 along the
                    ' gradient, at 95% strength, and falls back to the start colour on both sides.
                    ' A Blend or ColorBlend applied below replaces this shape.
                    gbr.SetBlendTriangularShape(FillShape.FillGradient.EndColorPosition, 0.95)

                    'Set Color Blends
                    Try
                        ' Everything up to WrapMode sits in one Try because GDI+ rejects
                        ' mismatched or out-of-range arrays with an exception, for example
                        ' ColorBlend positions that do not start at 0 and end at 1. The Catch
                        ' keeps whatever was applied before the failing step, so a bad Blend also
                        ' skips ColorBlend, Colors and WrapMode.
                        If Not (FillShape.FillGradient.Blend.IsEmpty) Then
                            Dim m_Blend As New Blend
                            m_Blend.Factors = FillShape.FillGradient.Blend.Factors
                            m_Blend.Positions = FillShape.FillGradient.Blend.Positions
                            gbr.Blend = m_Blend
                        End If

                        ' With InterpolationColors set, the brush uses this multi-colour blend
                        ' instead of its two end colours and any Blend set above.
                        If Not (FillShape.FillGradient.ColorBlend.IsEmpty) Then
                            Dim m_ColorBlend As New ColorBlend
                            m_ColorBlend.Positions = FillShape.FillGradient.ColorBlend.Positions
                            m_ColorBlend.Colors = FillShape.FillGradient.ColorBlend.Colors
                            gbr.InterpolationColors = m_ColorBlend
                        End If

                        'Set Linear Colors for the Brush
                        If Not (FillShape.FillGradient.Colors Is Nothing) AndAlso FillShape.FillGradient.Colors.Count > 0 Then
                            ' Only a non-empty Colors array is applied. LinearColors overrides the
                            ' start and end colours that were passed to the constructor.
                            gbr.LinearColors = FillShape.FillGradient.Colors
                        End If
                        ' Applied last, so it is lost whenever any earlier step in the Try throws.
                        gbr.WrapMode = FillShape.FillGradient.WrapMode

                    Catch ex As Exception
                        'Keep the Default Blend Settings
                    End Try

                    'Return it
                    Return gbr

                ElseIf FillShape.FillGradient.BrushType = Gradient.BrushTypes.Path Then
                    'Create Path Gradient Brush
                    Dim gbr As New PathGradientBrush(Path)

                    ' The path brush is built from Path itself, so it follows whatever AddTr
                    ' applied to the path. Its centre takes CenterColor rather than FillColor, and
                    ' this branch does not use cx or cy.
                    gbr.SetBlendTriangularShape(FillShape.FillGradient.EndColorPosition, 0.95)
                    gbr.CenterColor = FillShape.FillGradient.CenterColor

                    'Set Color and Blend
                    Try
                        'Set Color Blends
                        If Not (FillShape.FillGradient.Blend.IsEmpty) Then
                            Dim m_Blend As New Blend
                            m_Blend.Factors = FillShape.FillGradient.Blend.Factors
                            m_Blend.Positions = FillShape.FillGradient.Blend.Positions
                            gbr.Blend = m_Blend
                        End If

                        'Set Color Blends
                        If Not (FillShape.FillGradient.ColorBlend.IsEmpty) Then
                            Dim m_ColorBlend As New ColorBlend
                            m_ColorBlend.Positions = FillShape.FillGradient.ColorBlend.Positions
                            m_ColorBlend.Colors = FillShape.FillGradient.ColorBlend.Colors
                            gbr.InterpolationColors = m_ColorBlend
                        End If

                        'Set Surround Colors for the Brush
                        If Not (FillShape.FillGradient.Colors Is Nothing) AndAlso FillShape.FillGradient.Colors.Count > 0 Then
                            ' SurroundColors sets the colours at the path's boundary points. GDI+
                            ' throws if there are more colours than points, and the Catch absorbs
                            ' that, leaving the settings applied so far.
                            gbr.SurroundColors = FillShape.FillGradient.Colors
                        End If
                        gbr.WrapMode = FillShape.FillGradient.WrapMode

                    Catch ex As Exception
                        'Keep the Default Blend Settings
                    End Try

                    'Return it
                    Return gbr
                End If
                ' Reached only for a BrushType other than Linear or Path, which leaves an
                ' enabled-gradient shape with no fill brush.
                Return Nothing

            Else
                'Return a New Solid Brush
                Return New SolidBrush(FillShape.FromArgb(FillShape.FillColor, FillShape.Alpha))
            End If
        End If
        ' Returned when Filled is False.
        Return Nothing
    End Function

    ''' <summary>
    ''' Retrieves this current FillShapes Fill Brush
    ''' </summary>
    ''' <param name="Path">The Graphics Path</param>
    ''' <param name="dx">The Translation Point (x)</param>
    ''' <param name="dy">The Translation Point (y)</param>
    ''' <returns>System.Drawing.Brush</returns>
    Protected Function GetFill(ByVal Path As Drawing2D.GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single) As Brush
        ' Instance shortcut for the shared GetFill, with the same rule that the caller disposes
        ' the brush.
        Return GetFill(Me, Path, dx, dy, zoom)
    End Function

    ''' <summary>
    ''' Paint order matters here. An outline set to Behind is drawn first so the fill covers it, the
    ''' shadow comes before the fill so the shape sits on it, and any other outline is drawn last on
    ''' top. Filled and hatch exclude each other.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        'Get Center Point
        Dim Center As New PointF(((X + dx) + ((X1 - X) \ 2)) * zoom, _
                                 ((Y + dy) + ((Y1 - Y) \ 2)) * zoom)

        'Draw the Outline Behind...
        If Not m_Outline Is Nothing Then
            ' Behind is read on every draw, so toggling it moves the outline between the first and
            ' the last pass.
            If m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If

        ' The path is rebuilt on each call from the current coordinates, and it is disposed at End
        ' Using. DrawShadow and DrawImage build their own paths instead of reusing this one.
        Using Path As New Drawing2D.GraphicsPath()

            'Get Path
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            'Draw the Shadow First
            If (Not (Me.Shadow) Is Nothing) AndAlso Me.Shadow.Enabled Then
                ' Reached only with a non-null, enabled Shadow. DrawShadow additionally skips the
                ' shadow when its Offset reports empty.
                Me.DrawShadow(g, dx, dy, zoom)
            End If

            'Fill Shape
            If Me.Filled Then
                ' GetFill creates a fresh brush, so Using disposes it here. When it returns
                ' Nothing (an unknown BrushType), no fill is painted, but the image below is still
                ' drawn.
                Using fill As Brush = Me.GetFill(Path, dx, dy, zoom)
                    'Draw the Fill if is not Nothing
                    If Not fill Is Nothing Then
                        g.FillPath(fill, Path)
                    End If
                End Using

                'Draw the Image
                If (Not Me.Image Is Nothing) AndAlso Me.HasSize Then

                    'Draw the Image and Clip it.
                    Me.DrawImage(g, dx, dy, zoom)

                End If

            ElseIf (Not (Me.Hatch) Is Nothing) AndAlso Me.Hatch.Enabled Then
                'Determine if the Hatch Shape is an Image Shape Fill to do that Drawing Code First..
                If TypeOf Me Is ImageShape AndAlso Me.Image IsNot Nothing AndAlso Me.HasSize Then
                    'Draw the Image First on the Image Shape
                    Me.DrawImage(g, dx, dy, zoom)
                End If

                'Draw the Hatch
                Using hatchBrush As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                    ' Hatch.Color is the foreground and FillColor the background, so the default
                    ' Transparent lets whatever lies beneath show between the lines. An ImageShape
                    ' has its image drawn just before this step, so the hatch lies over it. For
                    ' other shapes the image is drawn afterwards, over the hatch.
                    g.FillPath(hatchBrush, Path)
                End Using

                'Draw the Image on the Top
                If Not (TypeOf Me Is ImageShape) AndAlso (Not Me.Image Is Nothing) AndAlso Me.HasSize Then
                    'Draw the Image and Clip it.
                    Me.DrawImage(g, dx, dy, zoom)
                End If
            End If
        End Using

        'Draw the Outline on Top
        If Not m_Outline Is Nothing Then
            ' Drawn after the fill, hatch and image so it stays visible on top of them.
            If Not m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same paint order and Filled/hatch rules as the Graphics overload, with each step sent to the
    ''' GdiGraphics overloads of DrawOutline, DrawShadow and DrawImage.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        'Draw the Outline Behind...
        If Not m_Outline Is Nothing Then
            If m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If

        ' The path is built per call with AddGp then AddTr, and disposed when the block ends.
        Using Path As New Drawing2D.GraphicsPath()

            'Get Path
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            'Draw the Shadow First
            If (Not (Me.Shadow) Is Nothing) AndAlso Me.Shadow.Enabled Then
                ' The shadow is painted before the fill so the shape covers its own shadow.
                Me.DrawShadow(g, dx, dy, zoom)
            End If

            'Fill Shape
            If Me.Filled Then
                ' The brush comes from the shared GetFill and is disposed here, exactly as in the
                ' Graphics overload.
                Using fill As Brush = Me.GetFill(Path, dx, dy, zoom)
                    'Draw the Fill if is not Nothing
                    If Not fill Is Nothing Then
                        g.FillPath(fill, Path)
                    End If
                End Using

                'Draw the Image
                If (Not Me.Image Is Nothing) AndAlso Me.HasSize Then

                    'Draw the Image and Clip it.
                    Me.DrawImage(g, dx, dy, zoom)

                End If

            ElseIf (Not (Me.Hatch) Is Nothing) AndAlso Me.Hatch.Enabled Then
                'Determine if the Hatch Shape is an Image Shape Fill to do that Drawing Code First..
                If TypeOf Me Is ImageShape AndAlso Me.Image IsNot Nothing AndAlso Me.HasSize Then
                    'Draw the Image First on the Image Shape
                    Me.DrawImage(g, dx, dy, zoom)
                End If

                'Draw the Hatch
                Using hatchBrush As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                    ' Uses the same hatch colours as the Graphics overload: Hatch.Color over a
                    ' FillColor background.
                    g.FillPath(hatchBrush, Path)
                End Using

                'Draw the Image on the Top
                If Not (TypeOf Me Is ImageShape) AndAlso (Not Me.Image Is Nothing) AndAlso Me.HasSize Then
                    'Draw the Image and Clip it.
                    Me.DrawImage(g, dx, dy, zoom)
                End If
            End If
        End Using

        'Draw the Outline on Top
        If Not m_Outline Is Nothing Then
            ' An outline that is not Behind is painted last, over fill, hatch and image.
            If Not m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the other two Draw overloads step for step for SVG output. Because the DrawImage it
    ''' calls sets no clip, the image here is not cut to the shape's outline.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        'Draw the Outline Behind...
        If Not m_Outline Is Nothing Then
            If m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If

        ' The path is built with AddGp then AddTr, exactly as for the other targets, so the SVG
        ' fill matches the on-screen shape.
        Using Path As New Drawing2D.GraphicsPath()

            'Get Path
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            'Draw the Shadow First
            If (Not (Me.Shadow) Is Nothing) AndAlso Me.Shadow.Enabled Then
                ' Like the other Draw overloads, this one calls DrawShadow only for an enabled,
                ' non-null Shadow.
                Me.DrawShadow(g, dx, dy, zoom)
            End If

            'Fill Shape
            If Me.Filled Then
                ' The GetFill brush is handed to the SVG FillPath and disposed after use.
                Using fill As Brush = Me.GetFill(Path, dx, dy, zoom)
                    'Draw the Fill if is not Nothing
                    If Not fill Is Nothing Then
                        g.FillPath(fill, Path)
                    End If
                End Using

                'Draw the Image
                If (Not Me.Image Is Nothing) AndAlso Me.HasSize Then

                    'Draw the Image
                    Me.DrawImage(g, dx, dy, zoom)

                End If

            ElseIf (Not (Me.Hatch) Is Nothing) AndAlso Me.Hatch.Enabled Then
                'Determine if the Hatch Shape is an Image Shape Fill to do that Drawing Code First..
                If TypeOf Me Is ImageShape AndAlso Me.Image IsNot Nothing AndAlso Me.HasSize Then
                    'Draw the Image First on the Image Shape
                    Me.DrawImage(g, dx, dy, zoom)
                End If

                'Draw the Hatch
                Using hatchBrush As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
                    ' The hatch is sent to SVG with the same foreground and background colours as
                    ' on screen.
                    g.FillPath(hatchBrush, Path)
                End Using

                'Draw the Image on the Top
                If Not (TypeOf Me Is ImageShape) AndAlso (Not Me.Image Is Nothing) AndAlso Me.HasSize Then
                    'Draw the Image
                    Me.DrawImage(g, dx, dy, zoom)
                End If
            End If
        End Using

        'Draw the Outline on Top
        If Not m_Outline Is Nothing Then
            ' The top outline is written last, so it follows the fill in the output.
            If Not m_Outline.Behind Then
                DrawOutline(g, dx, dy, zoom)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the Image
    ''' </summary>
    Protected Sub DrawImage(ByVal g As Graphics, _
                            ByVal dx As Integer, _
                            ByVal dy As Integer, _
                            ByVal zoom As Single, _
                            Optional ByVal Image As Image = Nothing)

        'Save the Graphics State
        Dim gs As GraphicsState = g.Save

        ' Rasterises the image at Width by Height, flips it, keys out the corner colour, then
        ' clips to the shape path and stretches it over the shape bounds. The g.Save above and
        ' g.Restore at the end undo the clip and transform, so later drawing is unaffected. An
        ' Image argument, when given, is drawn instead of Me.Image.
        Using Path As New Drawing2D.GraphicsPath()

            'Get the Path
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            ' A new Bitmap throws for a zero or negative size, so callers test HasSize before
            ' calling this.
            Using NewImage As New Bitmap(Width, Height)

                ' A temporary PictureBox lays the image out according to ImageLayout, and
                ' DrawToBitmap renders that background into NewImage. The control is never shown
                ' and is disposed at End Using.
                Using ResizeImage As New PictureBox
                    'Set the Flip and Crop Image
                    With ResizeImage
                        .Width = Width
                        .Height = Height
                        ' The argument takes precedence over Me.Image when both are set.
                        .BackgroundImage = If(Not Image Is Nothing, Image, Me.Image)
                        .BackgroundImageLayout = Me.ImageLayout
                        .DrawToBitmap(NewImage, New Rectangle(0, 0, Width, Height))
                    End With

                    'Perform the Flip
                    If Me.m_ImageFlip <> RotateFlipType.RotateNoneFlipNone Then
                        ' RotateFlip changes NewImage in place: a 90 or 270 degree value turns a
                        ' 200x100 bitmap into 100x200. After it, MakeTransparent makes every pixel
                        ' matching the top-left pixel's colour transparent, including matching
                        ' pixels inside the picture.
                        NewImage.RotateFlip(Me.m_ImageFlip)
                    End If

                    'Make the outer edges transparent before drawing.
                    NewImage.MakeTransparent(NewImage.GetPixel(0, 0))

                    'Set Clipping
                    g.SetClip(Path)

                    'Add the ImageShape Transform
                    Using MyTranslateTransform As Matrix = Me.AddTr(dx, dy, zoom)
                        ' When AddTr returns Nothing, the current transform is kept. The
                        ' Graphics.Transform setter copies the matrix, so disposing it at End
                        ' Using does not undo the transform; g.Restore does that.
                        If Not MyTranslateTransform Is Nothing Then
                            g.Transform = MyTranslateTransform
                        End If
                    End Using

                    'Draw the Image
                    g.DrawImage(NewImage, ((X + dx) * zoom), ((Y + dy) * zoom), (X1 - X) * zoom, (Y1 - Y) * zoom)
                End Using
            End Using
        End Using
        'Restore the Previous State
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Draws the Image
    ''' </summary>
    Protected Sub DrawImage(ByVal g As GdiGraphics, _
                            ByVal dx As Integer, _
                            ByVal dy As Integer, _
                            ByVal zoom As Single, _
                            Optional ByVal Image As Image = Nothing)

        'Save the Orginal State
        Dim gs As GraphicsState = g.Save

        ' Performs the same rasterise, flip, key-out, clip and stretch steps as the Graphics
        ' overload, for GdiGraphics output. Save and Restore bracket the clip and transform
        ' change.
        Using Path As New Drawing2D.GraphicsPath()

            'Gets the Path for the Shape Fill
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            ' Zero-size shapes must be filtered out by the caller's HasSize test before they reach
            ' this Bitmap constructor.
            Using newImage As New Bitmap(Width, Height)

                ' The PictureBox is used only to render the laid-out background into newImage, and
                ' it is disposed straight after.
                Using reSizeImage As New PictureBox
                    'Set the Flip and Crop Image
                    With reSizeImage
                        .Width = Width
                        .Height = Height
                        ' An image argument, if given, takes precedence over the shape's Image.
                        .BackgroundImage = If(Image IsNot Nothing, Image, Me.Image)
                        .BackgroundImageLayout = Me.ImageLayout
                        .DrawToBitmap(newImage, New Drawing.Rectangle(0, 0, Width, Height))
                    End With

                    'Perform the Flip
                    If Me.m_ImageFlip <> RotateFlipType.RotateNoneFlipNone Then
                        ' The flip happens before keying out, so the colour taken from pixel (0,0)
                        ' comes from the flipped bitmap's corner.
                        newImage.RotateFlip(Me.m_ImageFlip)
                    End If

                    'Make the outer edges transparent before drawing.
                    newImage.MakeTransparent(newImage.GetPixel(0, 0))

                    'Set the Clipping Area
                    g.SetClip(Path)

                    'Add the ImageShape Transform
                    Using MyTranslateTransform As Matrix = Me.AddTr(dx, dy, zoom)
                        ' A Nothing matrix leaves the transform saved above unchanged.
                        If Not MyTranslateTransform Is Nothing Then
                            g.Transform = MyTranslateTransform
                        End If
                    End Using

                    'Draw the Image
                    g.DrawImage(newImage, ((X + dx) * zoom), ((Y + dy) * zoom), ((X1 - X) * zoom), ((Y1 - Y) * zoom))
                End Using
            End Using
        End Using
        'Restore the Previous State
        g.Restore(gs)
    End Sub

    ''' <summary>
    ''' Unlike the other two overloads, this one sets no clip and restores only the
    ''' transform, so the image fills its whole destination rectangle.
    ''' </summary>
    Protected Sub DrawImage(ByVal g As SvgGraphics, _
                            ByVal dx As Integer, _
                            ByVal dy As Integer, _
                            ByVal zoom As Single, _
                            Optional ByVal Image As Image = Nothing)

        ' The path is built with AddGp and AddTr, the same as in the other DrawImage overloads.
        Using Path As New Drawing2D.GraphicsPath()

            'Gets the Path for the Shape Fill
            AddGp(Path, dx, dy, zoom)

            'Add Transform
            AddTr(Path, dx, dy, zoom)

            ' The destination rectangle starts at (X+dx)*zoom, (Y+dy)*zoom and is (X1-X)*zoom by
            ' (Y1-Y)*zoom. With X=10, X1=110, dx=0 and zoom=2 it starts at x=20 and is 200 wide,
            ' whatever the bitmap's own size.
            Using newImage As New Bitmap(Width, Height)

                ' As in the other overloads, the PictureBox applies ImageLayout while rendering
                ' into newImage.
                Using reSizeImage As New PictureBox
                    'Set the Flip and Crop Image
                    With reSizeImage
                        .Width = Width
                        .Height = Height
                        ' An image argument, if given, is drawn instead of the shape's Image.
                        .BackgroundImage = If(Image IsNot Nothing, Image, Me.Image)
                        .BackgroundImageLayout = Me.ImageLayout
                        .DrawToBitmap(newImage, New Drawing.Rectangle(0, 0, Width, Height))
                    End With

                    'Perform the Flip
                    If Me.m_ImageFlip <> RotateFlipType.RotateNoneFlipNone Then
                        ' The flip is applied before keying out the top-left colour, matching the
                        ' other overloads.
                        newImage.RotateFlip(Me.m_ImageFlip)
                    End If

                    'Make the outer edges transparent before drawing.
                    newImage.MakeTransparent(newImage.GetPixel(0, 0))

                    'Keep the Previous Transform
                    Dim OldTransform As Matrix = g.Transform

                    'Add the ImageShape Transform
                    Using MyTranslateTransform As Matrix = Me.AddTr(dx, dy, zoom)
                        ' OldTransform is restored after drawing, even when AddTr returned Nothing
                        ' and the transform was never changed.
                        If Not MyTranslateTransform Is Nothing Then
                            g.Transform = MyTranslateTransform
                        End If
                    End Using

                    'Draw the Image
                    g.DrawImage(newImage, ((X + dx) * zoom), ((Y + dy) * zoom), ((X1 - X) * zoom), ((Y1 - Y) * zoom))

                    'Restore the Previous Transform
                    g.Transform = OldTransform
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws the Shape Shadow
    ''' </summary>
    Protected Overridable Sub DrawShadow(ByVal g As Graphics, _
                                         ByVal dx As Integer, _
                                         ByVal dy As Integer, _
                                         ByVal zoom As Single)

        'Draw a Shadow
        If Not Me.Shadow.Offset.IsEmpty Then

            'Create a new Path
            Using path As New Drawing2D.GraphicsPath()

                'Get the Path
                Me.AddGp(path, dx, dy, zoom)

                'Add Transform
                AddTr(path, dx, dy, zoom)

                'Create a new Matrix
                Using matrix As New Drawing2D.Matrix()

                    'Translate the Drawing Path
                    Select Case Me.Shadow.Postion
                        ' Offset X and Y are applied with signs chosen by the position: Left
                        ' negates X and Top negates Y. An Offset of (4,3) with BottomRight moves
                        ' the path 4 right and 3 down; with TopLeft it moves 4 left and 3 up. Any
                        ' other Postion value leaves the matrix as the identity, so the shadow
                        ' lies exactly under the shape.
                        Case Shadow.ShadowPositions.BottomLeft
                            matrix.Translate(-Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.BottomRight
                            matrix.Translate(Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopLeft
                            matrix.Translate(-Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopRight
                            matrix.Translate(Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                    End Select

                    'Transform the Path
                    path.Transform(matrix)
                End Using

                'New Code for Gradient Shadows
                If (Not (Me.Shadow.Gradient) Is Nothing) AndAlso Me.Shadow.Gradient.Enabled Then

                    ' The gradient rectangle below uses the shape's unshifted X and Y, not the
                    ' translated path, so a linear shadow gradient does not move with the offset.
                    Dim cx, cy As Single

                    'Get Length if Defined
                    If Me.Shadow.Gradient.Length > 0 Then
                        ' Same sizing rule as GetFill: a positive Length is used as given,
                        ' otherwise the shape bounds plus the GetDimX and GetDimY margins are
                        ' scaled by zoom.
                        cx = Me.Shadow.Gradient.Length
                        cy = Me.Shadow.Gradient.Length
                    Else
                        cx = (Me.X1 - Me.X + (2 * Me.GetDimX())) * zoom
                        cy = (Me.Y1 - Me.Y + (2 * Me.GetDimY())) * zoom
                    End If

                    'Create a Gradient Brush
                    If Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear Then

                        ' The rectangle starts GetDimX and GetDimY before the shape's corner,
                        ' shifted by dx and dy and scaled by zoom.
                        Dim r As New RectangleF(((Me.X - Me.GetDimX()) + dx) * zoom, _
                                                ((Me.Y - Me.GetDimY()) + dy) * zoom, _
                                                  cx, _
                                                  cy)

                        'Create a New Gradient Brush
                        Using gbr As New LinearGradientBrush(r, _
                                                           Me.Shadow.FromArgb(), _
                                                           Me.FromArgb(Me.Shadow.Gradient.EndColor, Me.Shadow.Gradient.EndAlpha), _
                                                           Me.Shadow.Gradient.Angle, _
                                                           True)

                            ' The gradient runs from Shadow.FromArgb() to EndColor at EndAlpha.
                            ' The triangular shape peaks at EndColorPosition at 95%, and an
                            ' applied Blend or ColorBlend replaces it.
                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            'Set Blend
                            Try
                                ' Same single-Try handling as GetFill: the first failing setting
                                ' stops the rest, and the shadow is still painted with whatever
                                ' was applied.
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Linear Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.LinearColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try
                            'Draw the Shadow
                            g.FillPath(gbr, path)
                            ' Returns once the shadow is painted. The Using blocks still dispose
                            ' the brush and the path.
                            Return
                        End Using

                    ElseIf Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path Then

                        'Create Path Gradient Brush
                        Using gbr As New PathGradientBrush(path)

                            ' The path brush is built from the translated path, so its centre
                            ' follows the shadow offset, unlike the linear rectangle.
                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            ' CenterColor sets the colour at the shifted path's centre. The
                            ' boundary takes Colors as SurroundColors when the array is non-empty.
                            gbr.CenterColor = Me.Shadow.Gradient.CenterColor

                            'Set Color and Blend
                            Try
                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Surround Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.SurroundColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try

                            'Draw the Shadow
                            g.FillPath(gbr, path)
                            ' Ends the method after painting. The brush and the path are disposed
                            ' on the way out.
                            Return
                        End Using

                    Else


                        'Fill the Shadow
                        Dim r As New RectangleF(((X - GetDimX() + dx)) * zoom, _
                                                ((Y - GetDimY() + dy)) * zoom, _
                                                cx, _
                                                cy)

                        ' Fallback for any other BrushType, present only in this Graphics
                        ' overload. It paints a plain linear shadow with no Blend, ColorBlend or
                        ' Colors and a fixed TileFlipXY wrap. The GdiGraphics and SvgGraphics
                        ' overloads have no such branch.
                        Using lGradient As New LinearGradientBrush(r, _
                                                                   Shadow.FromArgb(), _
                                                                   FromArgb(Shadow.Gradient.EndColor, Shadow.Gradient.EndAlpha), _
                                                                   Shadow.Gradient.Angle, _
                                                                   True)
                            'Set the Blend Angle
                            lGradient.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)

                            'Set the WrapMode
                            lGradient.WrapMode = System.Drawing.Drawing2D.WrapMode.TileFlipXY

                            'Draw the Shadow
                            g.FillPath(lGradient, path)
                        End Using
                        ' Returns after the fallback brush is used and disposed.
                        Return
                    End If

                Else

                    'Create a new Solid Brush
                    Using Brush As New SolidBrush(Me.Shadow.FromArgb())

                        'Draw the Shadow
                        g.FillPath(Brush, path)

                    End Using

                End If

            End Using
        End If
    End Sub

    ''' <summary>
    ''' Draws the Shape Shadow
    ''' </summary>
    Protected Overridable Sub DrawShadow(ByVal g As GdiGraphics, _
                                         ByVal dx As Integer, _
                                         ByVal dy As Integer, _
                                         ByVal zoom As Single)

        'Draw a Shadow
        If Not Me.Shadow.Offset.IsEmpty Then

            'Create a new Path
            Using path As New Drawing2D.GraphicsPath()

                'Get the Path
                Me.AddGp(path, dx, dy, zoom)

                'Add the Transform
                AddTr(path, dx, dy, zoom)

                'Create a new Matrix
                Using matrix As New Drawing2D.Matrix()

                    'Translate the Drawing Path
                    Select Case Me.Shadow.Postion
                        ' Same sign rules as the Graphics overload: Left negates Offset.X, Top
                        ' negates Offset.Y, and any other position gives no shift.
                        Case Shadow.ShadowPositions.BottomLeft
                            matrix.Translate(-Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.BottomRight
                            matrix.Translate(Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopLeft
                            matrix.Translate(-Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopRight
                            matrix.Translate(Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                    End Select

                    'Transform the Path
                    path.Transform(matrix)
                End Using

                'New Code for Gradient Shadows
                If (Not (Me.Shadow.Gradient) Is Nothing) AndAlso Me.Shadow.Gradient.Enabled Then

                    ' With an enabled gradient, only the Linear and Path brush types paint here.
                    ' Any other type leaves the method with no shadow drawn.
                    Dim cx, cy As Single

                    'Get Length if Defined
                    If Me.Shadow.Gradient.Length > 0 Then
                        ' Takes the Length override, or the zoomed bounds plus margins, exactly as
                        ' in GetFill.
                        cx = Me.Shadow.Gradient.Length
                        cy = Me.Shadow.Gradient.Length
                    Else
                        cx = (Me.X1 - Me.X + (2 * Me.GetDimX())) * zoom
                        cy = (Me.Y1 - Me.Y + (2 * Me.GetDimY())) * zoom
                    End If

                    'Create a Gradient Brush
                    If Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear Then

                        ' The rectangle is built from the unshifted shape position, so the linear
                        ' gradient stays put while the path moves by the offset.
                        Dim r As New RectangleF(((Me.X - Me.GetDimX()) + dx) * zoom, _
                                                ((Me.Y - Me.GetDimY()) + dy) * zoom, _
                                                  cx, _
                                                  cy)
                        'Create a New Gradient Brush
                        Using gbr As New LinearGradientBrush(r, _
                                                           Me.Shadow.FromArgb, _
                                                           Me.FromArgb(Me.Shadow.Gradient.EndColor, Me.Shadow.Gradient.EndAlpha), _
                                                           Me.Shadow.Gradient.Angle, _
                                                           True)

                            ' The same triangular shape is used, peaking at EndColorPosition at
                            ' 95%.
                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            'Set Blend
                            Try
                                ' Blend, ColorBlend, Colors and WrapMode are applied in that order
                                ' inside one Try, and an exception stops the remaining steps.
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Linear Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.LinearColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try
                            'Draw the Shadow
                            g.FillPath(gbr, path)
                            ' Returns after the linear shadow is painted. The Using blocks dispose
                            ' the brush and the path.
                            Return
                        End Using

                    ElseIf Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path Then

                        'Create Path Gradient Brush
                        Using gbr As New PathGradientBrush(path)

                            ' The path brush follows the offset path, because the brush is built
                            ' from it after the translation.
                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            ' CenterColor colours the middle of the shifted path. A non-empty
                            ' Colors array becomes SurroundColors at its boundary points.
                            gbr.CenterColor = Me.Shadow.Gradient.CenterColor

                            'Set Color and Blend
                            Try
                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Surround Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.SurroundColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try

                            'Draw the Shadow
                            g.FillPath(gbr, path)
                        End Using
                        ' Returns after the path-brush shadow is painted and the brush disposed.
                        Return
                    End If
                Else

                    'Create a new Solid Brush
                    Using Brush As New SolidBrush(Me.Shadow.FromArgb)

                        'Draw the Shadow
                        g.FillPath(Brush, path)
                    End Using

                End If

            End Using
        End If
    End Sub

    ''' <summary>
    ''' SvgGraphics version of DrawShadow, with the same translation, sizing and brush choices as
    ''' the GdiGraphics overload; each brush is handed to the SVG FillPath. It relies on Draw's null
    ''' and Enabled check of Shadow.
    ''' </summary>
    Protected Overridable Sub DrawShadow(ByVal g As SvgGraphics, _
                                         ByVal dx As Integer, _
                                         ByVal dy As Integer, _
                                         ByVal zoom As Single)

        'Draw a Shadow
        If Not Me.Shadow.Offset.IsEmpty Then

            'Create a new Path
            Using path As New Drawing2D.GraphicsPath()

                'Get the Path
                Me.AddGp(path, dx, dy, zoom)

                'Add the Transform
                AddTr(path, dx, dy, zoom)

                'Create a new Matrix
                Using matrix As New Drawing2D.Matrix()

                    'Translate the Drawing Path
                    Select Case Me.Shadow.Postion
                        ' Same sign rules as the other overloads: Left negates Offset.X, Top
                        ' negates Offset.Y, and unknown positions give no shift.
                        Case Shadow.ShadowPositions.BottomLeft
                            matrix.Translate(-Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.BottomRight
                            matrix.Translate(Me.Shadow.Offset.X, Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopLeft
                            matrix.Translate(-Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                        Case Shadow.ShadowPositions.TopRight
                            matrix.Translate(Me.Shadow.Offset.X, -Me.Shadow.Offset.Y)
                    End Select

                    'Transform the Path
                    path.Transform(matrix)
                End Using

                'New Code for Gradient Shadows
                If (Not (Me.Shadow.Gradient) Is Nothing) AndAlso Me.Shadow.Gradient.Enabled Then

                    ' Only the Linear and Path brush types produce an SVG shadow when the gradient
                    ' is enabled.
                    Dim cx, cy As Single

                    'Get Length if Defined
                    If Me.Shadow.Gradient.Length > 0 Then
                        ' A positive Length is used as given, without zoom. Otherwise the
                        ' rectangle is the zoomed bounds plus the GetDimX and GetDimY margins.
                        cx = Me.Shadow.Gradient.Length
                        cy = Me.Shadow.Gradient.Length
                    Else
                        cx = (Me.X1 - Me.X + (2 * Me.GetDimX())) * zoom
                        cy = (Me.Y1 - Me.Y + (2 * Me.GetDimY())) * zoom
                    End If

                    'Create a Gradient Brush
                    If Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Linear Then

                        ' The rectangle comes from the unshifted shape position, so the linear
                        ' gradient stays fixed while the path moves.
                        Dim r As New RectangleF(((Me.X - Me.GetDimX()) + dx) * zoom, _
                                                ((Me.Y - Me.GetDimY()) + dy) * zoom, _
                                                  cx, _
                                                  cy)
                        'Create a New Gradient Brush
                        Using gbr As New LinearGradientBrush(r, _
                                                           Me.Shadow.FromArgb, _
                                                           Me.FromArgb(Me.Shadow.Gradient.EndColor, Me.Shadow.Gradient.EndAlpha), _
                                                           Me.Shadow.Gradient.Angle, _
                                                           True)

                            ' The triangular shape peaks at EndColorPosition at 95% unless a Blend
                            ' or ColorBlend replaces it.
                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            'Set Blend
                            Try
                                ' A failing setting skips the remaining settings through the
                                ' Catch, and the shadow is still written.
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Linear Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.LinearColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try
                            'Draw the Shadow
                            g.FillPath(gbr, path)
                            Return
                        End Using

                    ElseIf Me.Shadow.Gradient.BrushType = Gradient.BrushTypes.Path Then

                        'Create Path Gradient Brush
                        Using gbr As New PathGradientBrush(path)

                            gbr.SetBlendTriangularShape(Me.Shadow.Gradient.EndColorPosition, 0.95)
                            ' CenterColor is the colour at the shifted path's centre, with Colors
                            ' as the boundary colours when given.
                            gbr.CenterColor = Me.Shadow.Gradient.CenterColor

                            'Set Color and Blend
                            Try
                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.Blend.IsEmpty) Then
                                    Dim m_Blend As New Blend
                                    m_Blend.Factors = Me.Shadow.Gradient.Blend.Factors
                                    m_Blend.Positions = Me.Shadow.Gradient.Blend.Positions
                                    gbr.Blend = m_Blend
                                End If

                                'Set Color Blends
                                If Not (Me.Shadow.Gradient.ColorBlend.IsEmpty) Then
                                    Dim m_ColorBlend As New ColorBlend
                                    m_ColorBlend.Positions = Me.Shadow.Gradient.ColorBlend.Positions
                                    m_ColorBlend.Colors = Me.Shadow.Gradient.ColorBlend.Colors
                                    gbr.InterpolationColors = m_ColorBlend
                                End If

                                'Set Surround Colors for the Brush
                                If Not (Me.Shadow.Gradient.Colors Is Nothing) AndAlso Me.Shadow.Gradient.Colors.Count > 0 Then
                                    gbr.SurroundColors = Me.Shadow.Gradient.Colors
                                End If
                                gbr.WrapMode = Me.Shadow.Gradient.WrapMode

                            Catch ex As Exception
                                'Use the System Defaults.
                            End Try

                            'Draw the Shadow
                            g.FillPath(gbr, path)
                        End Using
                        ' Returns after the path-brush shadow is written and the brush disposed.
                        Return
                    End If
                Else

                    'Create a new Solid Brush
                    Using Brush As New SolidBrush(Me.Shadow.FromArgb)

                        'Draw the Shadow
                        g.FillPath(Brush, path)
                    End Using

                End If

            End Using
        End If
    End Sub


#End Region

End Class

#End Region
