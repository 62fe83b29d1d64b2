' Defines a rectangle shape that renders its text as a filled and outlined glyph path, plus two
' modal property-grid editors for string values. Each of the three Draw overloads lets the
' inherited rectangle paint first and then calls the matching DrawText overload. DrawText builds a
' GraphicsPath from the text, font and layout settings, then paints an optional shadow, a fill and
' an outline. The shadow, fill and outline all read the shared TextStyle held in m_Style. Copy,
' CopyFrom and Select carry the text settings and a separate TextStyle copy between instances, so
' a duplicate or undo snapshot does not share style state with the original.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design
Imports System.Windows.Forms

Imports SvgNet.SvgGdi

''' <summary>
''' Serializable text shape built on RRect. The corner geometry comes from the base class, while the
''' text appearance is split between the alignment and trimming fields here and the TextStyle in
''' m_Style, which supplies font, colours, pen, fill, gradient, hatch and shadow.
''' </summary>
<Serializable()> _
Public Class TextBox
	Inherits RRect
       ''' <summary>
       ''' These four fields are copied into a new StringFormat on every draw, for both the text
       ''' path and the shadow path. Changing any of them therefore changes the layout of both the
       ''' same way.
       ''' </summary>
       Private m_Alignment As StringAlignment = StringAlignment.Near
       Private m_LineAlignment As StringAlignment = StringAlignment.Near
       ''' <summary>
       ''' No default is given, so this starts as zero, meaning no StringFormatFlags are set.
       ''' </summary>
       Private m_FormatFlags As StringFormatFlags
       Private m_Trimming As StringTrimming = StringTrimming.Character
       ''' <summary>
       ''' Starts as Nothing. The drawing code treats Nothing and an empty string alike, and both
       ''' produce a path with no glyphs.
       ''' </summary>
       Private m_Text As String
       ''' <summary>
       ''' Holds font, colours, pen and fill settings. Both constructors create one, but the Style
       ''' setter can replace it, even with Nothing, in which case DrawText returns without drawing
       ''' any text.
       ''' </summary>
       Private m_Style As TextStyle

	''' <summary>
	''' The default constructor sizes the box to 150 by 50 and turns off the inherited outline, so
	''' only the text strokes are outlined. It calls endMoveRedim last, after the size is set.
	''' </summary>
	Public Sub New()
           Me.Width = 150
           Me.Height = 50
           m_Style = New TextStyle
           m_Outline.Enabled = False
           Call Me.endMoveRedim()
	End Sub

	''' <summary>
	''' Takes the corner coordinates from the caller instead of the default size. It then applies
	''' the same style setup and outline switch as the default constructor.
	''' </summary>
	Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
           MyBase.New(x, y, x1, y1)
           m_Style = New TextStyle
           m_Outline.Enabled = False
           Call Me.endMoveRedim()
       End Sub

	''' <summary>
	''' The TextEditor attribute makes the property grid open the modal editor defined below instead
	''' of editing the string inline. Every setter in this class calls OnChanged after storing, so
	''' any property change raises a change notification.
	''' </summary>
	<DescriptionAttribute("The Shape Plain Text."), CategoryAttribute("Shape"), Editor(GetType(TextEditor), GetType(UITypeEditor)), DisplayNameAttribute("Text")> _
	Public Property Text As String
		Get
			Return m_Text
		End Get
		Set(ByVal Value As String)
			m_Text = Value
			Me.OnChanged()
		End Set
	End Property

       ''' <summary>
       ''' Replacing the style also replaces the Font seen through the Font property, because that
       ''' property reads m_Style.Font.
       ''' </summary>
       <Category("Shape"), Description("The Shape Text Style."),
       DisplayName("Text Style"), TypeConverter(GetType(ExpandableObjectConverter))>
       Public Property Style() As TextStyle
           Get
               Return m_Style
           End Get
           Set(ByVal Value As TextStyle)
               m_Style = Value
               OnChanged()
           End Set
       End Property

	<DescriptionAttribute("The Shape Text Alignment."), CategoryAttribute("Shape"), DisplayNameAttribute("Text Alignment")> _
	Public Property Alignment As StringAlignment
		Get
			Return m_Alignment
		End Get
		Set(ByVal Value As StringAlignment)
			m_Alignment = Value
			Me.OnChanged()
		End Set
	End Property

	''' <summary>
	''' RefreshProperties.All makes the grid re-read every property after the flags change.
	''' FlagEnumUIEditor lets several flags be combined in one value.
	''' </summary>
	<CategoryAttribute("Shape"), RefreshProperties(System.ComponentModel.RefreshProperties.All), Height(200), Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)), DescriptionAttribute("The Shape String Format Flags."), DisplayNameAttribute("Format Flags")> _
	Public Property FormatFlags As StringFormatFlags
		Get
			Return m_FormatFlags
		End Get
		Set(ByVal Value As StringFormatFlags)
			m_FormatFlags = Value
			Me.OnChanged()
		End Set
	End Property

	<DisplayNameAttribute("Trimming"), CategoryAttribute("Shape"), DescriptionAttribute("The Shape String Trimming.")> _
	Public Property Trimming As StringTrimming
		Get
			Return m_Trimming
		End Get
		Set(ByVal Value As StringTrimming)
			m_Trimming = Value
			Me.OnChanged()
		End Set
	End Property

	<CategoryAttribute("Shape"), DescriptionAttribute("The Shape Line Alignment."), DisplayNameAttribute("Line Alignment")> _
	Public Property LineAlignment As StringAlignment
		Get
			Return m_LineAlignment
		End Get
		Set(ByVal Value As StringAlignment)
			m_LineAlignment = Value
			Me.OnChanged()
		End Set
	End Property

	''' <summary>
	''' Stores nothing of its own and forwards to the current TextStyle's Font. A font set here is
	''' lost if Style is later replaced.
	''' </summary>
	<CategoryAttribute("Shape"), DescriptionAttribute("The Shape Text Font."), DisplayNameAttribute("Text Font")> _
       Public Property Font() As Font
           Get
               Return m_Style.Font
           End Get
           Set(ByVal Value As Font)
               m_Style.Font = Value
               Me.OnChanged()
           End Set
       End Property

	<DisplayNameAttribute("Type"), DescriptionAttribute("The Type of Shape."), CategoryAttribute("Shape")>
       Public Overrides ReadOnly Property ShapeType As String
           Get
               Return "Text Box"
           End Get
       End Property

       ''' <summary>
       ''' Builds a new box at the same corners, copies the FillShape state through the base Copy
       ''' overload, then copies the text settings. Style is assigned last, and as a Style.Copy, so
       ''' it replaces the TextStyle that the earlier Font assignment wrote into. The clone ends up
       ''' with its own style object, with each setter along the way raising OnChanged on the clone.
       ''' </summary>
       Public Overrides Function Copy() As Shape
           Dim R As New TextBox(Me.X, Me.Y, Me.X1, Me.Y1)
           Me.Copy(CType(Me, FillShape), CType(R, FillShape))
           With R
               .Corner = Me.Corner
               .Text = Me.Text
               .Font = Me.Font
               .Alignment = Me.Alignment
               .LineAlignment = Me.LineAlignment
               .FormatFlags = Me.FormatFlags
               .Trimming = Me.Trimming
               .Style = Me.Style.Copy
           End With
           Return R
       End Function

	''' <summary>
	''' Precondition: Shape must really be a TextBox. Every line after the base copy casts it with
	''' CType, which throws InvalidCastException for any other FillShape. The style is copied rather
	''' than shared, for the same reason as in Copy.
	''' </summary>
	Public Sub CopyFrom(ByVal Shape As FillShape)
		Me.Copy(Shape, CType(Me, FillShape))
           Me.Corner = CType(Shape, TextBox).Corner
		Me.Text = CType(Shape, TextBox).Text
		Me.Font = CType(Shape, TextBox).Font
		Me.Alignment = CType(Shape, TextBox).Alignment
		Me.LineAlignment = CType(Shape, TextBox).LineAlignment
		Me.FormatFlags = CType(Shape, TextBox).FormatFlags
		Me.Trimming = CType(Shape, TextBox).Trimming
           Me.Style = CType(Shape, TextBox).Style.Copy()
	End Sub

	''' <summary>
	''' Selecting the shape stores a full Copy in Undo, so the snapshot reflects the state at the
	''' moment of selection, and later edits do not alter it.
	''' </summary>
	Public Overrides Sub [Select]()
           Undo = Copy()
	End Sub

       ''' <summary>
       ''' The base rectangle is drawn first, so the text path is painted on top of it.
       ''' </summary>
       Public Overloads Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           MyBase.Draw(g, dx, dy, zoom)
           DrawText(g, dx, dy, zoom)
       End Sub

	''' <summary>
	''' Same order as the Graphics overload, drawn through the SvgNet GdiGraphics surface.
	''' </summary>
	Public Overrides Sub Draw(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
		MyBase.Draw(g, dx, dy, zoom)
		DrawText(g, dx, dy, zoom)
	End Sub

	''' <summary>
	''' Same order again for SVG output through SvgGraphics.
	''' </summary>
	Public Overrides Overloads Sub Draw(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
		MyBase.Draw(g, dx, dy, zoom)
		DrawText(g, dx, dy, zoom)
	End Sub

       ''' <summary>
       ''' Paint order inside is shadow, then fill, then outline, so the text covers its shadow. The
       ''' layout rectangle is the shape's corners shifted by dx,dy and scaled by zoom; for example
       ''' X=10, Y=20, X1=160, Y1=70, dx=dy=0 and zoom 1.5 give (15, 30, 225, 75). The font size is
       ''' multiplied by the same zoom, so glyphs scale with the box.
       ''' </summary>
       Private Overloads Sub DrawText(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If m_Style Is Nothing Then
               Return
           Else
               Dim Rect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
               Using PenText As New Pen(m_Style.PenColor, m_Style.scaledPenWidth(zoom))
                   PenText.DashStyle = m_Style.DashStyle
                   PenText.DashCap = m_Style.DashCap

                   Using Path As New GraphicsPath
                       Using sr As New StringFormat
                           sr.Alignment = m_Alignment
                           sr.LineAlignment = m_LineAlignment
                           sr.FormatFlags = m_FormatFlags
                           sr.Trimming = m_Trimming
                           ' Without a font no string is added, so the path stays empty and the
                           ' fill and outline below draw nothing.
                           If m_Style.Font IsNot Nothing Then
                               Using fnt As New Font(m_Style.Font.FontFamily, m_Style.Font.Size * zoom, m_Style.Font.Style)
                                   If Not String.IsNullOrEmpty(m_Text) Then
                                       Path.AddString(m_Text, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   Else
                                       Path.AddString(String.Empty, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   End If
                               End Using
                           End If

                           ' The shadow is drawn here, before the text path is filled, so it ends
                           ' up underneath the text.
                           If (m_Style.Shadow IsNot Nothing) AndAlso m_Style.Shadow.Enabled Then
                               DrawShadow(g, Rect, dx, dy, zoom)
                           End If
                       End Using
                       ' AddTr receives the finished text path with the same offset and zoom,
                       ' before any fill or stroke uses it.
                       AddTr(Path, dx, dy, zoom)

                       ' Fill choice: when Filled, either a gradient or a solid brush in FillColor
                       ' with Alpha. Otherwise the hatch is used if enabled, and otherwise there
                       ' is no fill. The outline pen is drawn in every case.
                       If m_Style.Filled Then
                           Dim B As Brush = Nothing
                           If (m_Style.Gradient IsNot Nothing AndAlso m_Style.Gradient.Enabled) Then
                               Dim DimX As Single, DimY As Single
                               ' A positive Length gives a fixed square gradient tile that is not
                               ' multiplied by zoom. Otherwise the tile spans the shape widened by
                               ' GetDimX and GetDimY on each side. For example X=10, X1=160,
                               ' GetDimX=5 and zoom 2 give DimX=(150+10)*2=320, and the tile's
                               ' left edge is (10-5+dx)*2.
                               If (m_Style.Gradient.Length > 0) Then
                                   DimX = m_Style.Gradient.Length
                                   DimY = m_Style.Gradient.Length
                               Else
                                   DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                                   DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                               End If

                               Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                               Dim linearGrBrush As New LinearGradientBrush(RectShapeGradient, FromArgb(m_Style.FillColor, m_Style.Alpha), FromArgb(m_Style.Gradient.EndColor, m_Style.Gradient.EndAlpha), CSng(m_Style.Gradient.Angle), True)
                               ' The triangular blend peaks at EndColorPosition and reaches 95
                               ' percent of the end colour there. TileFlipXY mirrors the gradient
                               ' outside the tile rectangle, so a fixed Length smaller than the
                               ' text repeats without hard seams.
                               linearGrBrush.SetBlendTriangularShape(m_Style.Gradient.EndColorPosition, 0.95F)
                               linearGrBrush.WrapMode = WrapMode.TileFlipXY
                               B = linearGrBrush
                           Else
                               B = New SolidBrush(FromArgb(m_Style.FillColor, m_Style.Alpha))
                           End If

                           If (B IsNot Nothing) Then
                               g.FillPath(B, Path)
                               B.Dispose()
                           End If
                       ElseIf (m_Style.Hatch IsNot Nothing AndAlso m_Style.Hatch.Enabled) Then
                           ' The hatch background is the plain FillColor, without Alpha applied,
                           ' unlike the solid and gradient brushes.
                           Using hBrush As New HatchBrush(m_Style.Hatch.Style, m_Style.Hatch.Color, m_Style.FillColor)
                               g.FillPath(hBrush, Path)
                           End Using
                       End If

                       g.DrawPath(PenText, Path)
                   End Using
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Same steps as the Graphics overload, with every shadow, fill and stroke call going to the
       ''' GdiGraphics surface.
       ''' </summary>
       Private Overloads Sub DrawText(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If m_Style Is Nothing Then
               Return
           Else
               Dim Rect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
               Using PenText As New Pen(m_Style.PenColor, m_Style.scaledPenWidth(zoom))
                   PenText.DashStyle = m_Style.DashStyle
                   PenText.DashCap = m_Style.DashCap

                   Using Path As New GraphicsPath
                       Using sr As New StringFormat
                           sr.Alignment = m_Alignment
                           sr.LineAlignment = m_LineAlignment
                           sr.FormatFlags = m_FormatFlags
                           sr.Trimming = m_Trimming
                           If m_Style.Font IsNot Nothing Then
                               Using fnt As New Font(m_Style.Font.FontFamily, m_Style.Font.Size * zoom, m_Style.Font.Style)
                                   If Not String.IsNullOrEmpty(m_Text) Then
                                       Path.AddString(m_Text, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   Else
                                       Path.AddString(String.Empty, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   End If
                               End Using
                           End If

                           If (m_Style.Shadow IsNot Nothing) AndAlso m_Style.Shadow.Enabled Then
                               DrawShadow(g, Rect, dx, dy, zoom)
                           End If
                       End Using
                       ' As in the Graphics overload, AddTr is applied to the path before it is
                       ' filled and stroked.
                       AddTr(Path, dx, dy, zoom)

                       If m_Style.Filled Then
                           Dim B As Brush = Nothing
                           If (m_Style.Gradient IsNot Nothing AndAlso m_Style.Gradient.Enabled) Then
                               Dim DimX As Single, DimY As Single
                               If (m_Style.Gradient.Length > 0) Then
                                   DimX = m_Style.Gradient.Length
                                   DimY = m_Style.Gradient.Length
                               Else
                                   DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                                   DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                               End If

                               Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                               ' Gradient geometry matches the Graphics overload: a positive
                               ' Length gives an unzoomed square tile, and otherwise the padded
                               ' shape bounds are used.
                               Dim linearGrBrush As New LinearGradientBrush(RectShapeGradient, FromArgb(m_Style.FillColor, m_Style.Alpha), FromArgb(m_Style.Gradient.EndColor, m_Style.Gradient.EndAlpha), CSng(m_Style.Gradient.Angle), True)
                               linearGrBrush.SetBlendTriangularShape(m_Style.Gradient.EndColorPosition, 0.95F)
                               linearGrBrush.WrapMode = WrapMode.TileFlipXY
                               B = linearGrBrush
                           Else
                               B = New SolidBrush(FromArgb(m_Style.FillColor, m_Style.Alpha))
                           End If

                           If (B IsNot Nothing) Then
                               g.FillPath(B, Path)
                               B.Dispose()
                           End If
                       ElseIf (m_Style.Hatch IsNot Nothing AndAlso m_Style.Hatch.Enabled) Then
                           Using hBrush As New HatchBrush(m_Style.Hatch.Style, m_Style.Hatch.Color, m_Style.FillColor)
                               g.FillPath(hBrush, Path)
                           End Using
                       End If

                       g.DrawPath(PenText, Path)
                   End Using
               End Using
           End If
       End Sub

	''' <summary>
	''' Same steps as the Graphics overload, written to SvgGraphics, so the SVG export gets the same
	''' shadow, fill and outline order.
	''' </summary>
	Private Overloads Sub DrawText(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If m_Style Is Nothing Then
               Return
           Else
               Dim Rect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)
               Using PenText As New Pen(m_Style.PenColor, m_Style.scaledPenWidth(zoom))
                   PenText.DashStyle = m_Style.DashStyle
                   PenText.DashCap = m_Style.DashCap

                   Using Path As New GraphicsPath
                       Using sr As New StringFormat
                           sr.Alignment = m_Alignment
                           sr.LineAlignment = m_LineAlignment
                           sr.FormatFlags = m_FormatFlags
                           sr.Trimming = m_Trimming
                           If m_Style.Font IsNot Nothing Then
                               Using fnt As New Font(m_Style.Font.FontFamily, m_Style.Font.Size * zoom, m_Style.Font.Style)
                                   If Not String.IsNullOrEmpty(m_Text) Then
                                       Path.AddString(m_Text, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   Else
                                       Path.AddString(String.Empty, m_Style.Font.FontFamily, CInt(m_Style.Font.Style), m_Style.Font.Size * zoom, Rect, sr)
                                   End If
                               End Using
                           End If

                           If (m_Style.Shadow IsNot Nothing) AndAlso m_Style.Shadow.Enabled Then
                               DrawShadow(g, Rect, dx, dy, zoom)
                           End If
                       End Using
                       ' AddTr is applied before filling and stroking here too, to keep the SVG
                       ' output in step with the screen rendering.
                       AddTr(Path, dx, dy, zoom)

                       If m_Style.Filled Then
                           Dim B As Brush = Nothing
                           If (m_Style.Gradient IsNot Nothing AndAlso m_Style.Gradient.Enabled) Then
                               Dim DimX As Single, DimY As Single
                               If (m_Style.Gradient.Length > 0) Then
                                   DimX = m_Style.Gradient.Length
                                   DimY = m_Style.Gradient.Length
                               Else
                                   DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                                   DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                               End If

                               Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                               ' The gradient here is built exactly as in the other two overloads,
                               ' from the style's fill colour towards its gradient end colour.
                               Dim linearGrBrush As New LinearGradientBrush(RectShapeGradient, FromArgb(m_Style.FillColor, m_Style.Alpha), FromArgb(m_Style.Gradient.EndColor, m_Style.Gradient.EndAlpha), CSng(m_Style.Gradient.Angle), True)
                               linearGrBrush.SetBlendTriangularShape(m_Style.Gradient.EndColorPosition, 0.95F)
                               linearGrBrush.WrapMode = WrapMode.TileFlipXY
                               B = linearGrBrush
                           Else
                               B = New SolidBrush(FromArgb(m_Style.FillColor, m_Style.Alpha))
                           End If

                           If (B IsNot Nothing) Then
                               g.FillPath(B, Path)
                               B.Dispose()
                           End If
                       ElseIf (m_Style.Hatch IsNot Nothing AndAlso m_Style.Hatch.Enabled) Then
                           Using hBrush As New HatchBrush(m_Style.Hatch.Style, m_Style.Hatch.Color, m_Style.FillColor)
                               g.FillPath(hBrush, Path)
                           End Using
                       End If

                       g.DrawPath(PenText, Path)
                   End Using
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Draws a second copy of the text path, shifted by the shadow offset. It is called only
       ''' when the style has an enabled shadow, and it skips everything when the offset is empty or
       ''' there is no font. The offset is added to the already zoomed rectangle, so it is not
       ''' scaled: at zoom 2, an offset of (5, 5) with BottomRight moves the shadow 5 units right
       ''' and 5 down.
       ''' </summary>
       Private Overloads Sub DrawShadow(ByVal g As Graphics, ByVal Rect As RectangleF, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If (Not m_Style.Shadow.Offset.IsEmpty) AndAlso (Me.Font IsNot Nothing) Then
               Dim RS As RectangleF = Rect
               ' Each position flips the sign of one or both offset components. A position not
               ' listed here leaves the rectangle where the text is.
               Select Case m_Style.Shadow.Postion
                   Case Shadow.ShadowPositions.BottomLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.BottomRight
                       RS.Offset(m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopRight
                       RS.Offset(m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
               End Select

               Using Path As New GraphicsPath
                   Using sr As New StringFormat
                       sr.Alignment = m_Alignment
                       sr.LineAlignment = m_LineAlignment
                       sr.FormatFlags = m_FormatFlags
                       sr.Trimming = m_Trimming
                       Using fnt As New Font(Me.Font.FontFamily, Me.Font.Size * zoom, Me.Font.Style)
                           ' If() turns a Nothing text into an empty string, so a box with no text
                           ' adds no glyphs and the shadow fill below paints nothing.
                           Path.AddString(If(Me.Text, String.Empty), Me.Font.FontFamily, CInt(Me.Font.Style), Me.Font.Size * zoom, RS, sr)
                       End Using
                   End Using
                   ' The shadow path goes through AddTr in the same way as the text path, so both
                   ' receive the same treatment before painting.
                   AddTr(Path, dx, dy, zoom)

                   ' The shadow gradient starts from the shadow's own colour rather than the fill
                   ' colour. Its tile size follows the same Length rule as the text gradient.
                   If (m_Style.Shadow.Gradient IsNot Nothing) AndAlso m_Style.Shadow.Gradient.Enabled Then
                       Dim DimX As Single, DimY As Single

                       If (m_Style.Shadow.Gradient.Length > 0) Then
                           DimX = m_Style.Shadow.Gradient.Length
                           DimY = m_Style.Shadow.Gradient.Length
                       Else
                           DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                           DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                       End If

                       Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                       Using linearGrBrush As New LinearGradientBrush(RectShapeGradient, m_Style.Shadow.FromArgb, FromArgb(m_Style.Shadow.Gradient.EndColor, m_Style.Shadow.Gradient.EndAlpha), CSng(m_Style.Shadow.Gradient.Angle), True)
                           linearGrBrush.SetBlendTriangularShape(m_Style.Shadow.Gradient.EndColorPosition, 0.95F)
                           linearGrBrush.WrapMode = WrapMode.TileFlipXY
                           g.FillPath(linearGrBrush, Path)
                       End Using
                   Else
                       ' A solid shadow uses the shadow colour, and the brush is disposed as soon
                       ' as the path is filled.
                       Using B As New SolidBrush(m_Style.Shadow.FromArgb)
                           g.FillPath(B, Path)
                       End Using
                   End If
               End Using
           End If
       End Sub

       ''' <summary>
       ''' GdiGraphics version of the shadow, with the same offset rules and no zoom applied to the
       ''' offset.
       ''' </summary>
       Private Overloads Sub DrawShadow(ByVal g As GdiGraphics, ByVal Rect As RectangleF, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If (Not m_Style.Shadow.Offset.IsEmpty) AndAlso (Me.Font IsNot Nothing) Then
               Dim RS As RectangleF = Rect
               Select Case m_Style.Shadow.Postion
                   Case Shadow.ShadowPositions.BottomLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.BottomRight
                       RS.Offset(m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopRight
                       RS.Offset(m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
               End Select

               Using Path As New GraphicsPath
                   Using sr As New StringFormat
                       sr.Alignment = m_Alignment
                       sr.LineAlignment = m_LineAlignment
                       sr.FormatFlags = m_FormatFlags
                       sr.Trimming = m_Trimming
                       Using fnt As New Font(Me.Font.FontFamily, Me.Font.Size * zoom, Me.Font.Style)
                           Path.AddString(If(Me.Text, String.Empty), Me.Font.FontFamily, CInt(Me.Font.Style), Me.Font.Size * zoom, RS, sr)
                       End Using
                   End Using
                   AddTr(Path, dx, dy, zoom)

                   ' The choice between gradient and solid shadow follows the same rule as in the
                   ' Graphics overload.
                   If (m_Style.Shadow.Gradient IsNot Nothing) AndAlso m_Style.Shadow.Gradient.Enabled Then
                       Dim DimX As Single, DimY As Single

                       If (m_Style.Shadow.Gradient.Length > 0) Then
                           DimX = m_Style.Shadow.Gradient.Length
                           DimY = m_Style.Shadow.Gradient.Length
                       Else
                           DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                           DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                       End If

                       Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                       Using linearGrBrush As New LinearGradientBrush(RectShapeGradient, m_Style.Shadow.FromArgb, FromArgb(m_Style.Shadow.Gradient.EndColor, m_Style.Shadow.Gradient.EndAlpha), CSng(m_Style.Shadow.Gradient.Angle), True)
                           linearGrBrush.SetBlendTriangularShape(m_Style.Shadow.Gradient.EndColorPosition, 0.95F)
                           linearGrBrush.WrapMode = WrapMode.TileFlipXY
                           g.FillPath(linearGrBrush, Path)
                       End Using
                   Else
                       Using B As New SolidBrush(m_Style.Shadow.FromArgb)
                           g.FillPath(B, Path)
                       End Using
                   End If
               End Using
           End If
       End Sub

       ''' <summary>
       ''' SvgGraphics version of the shadow, identical in layout and colour rules to the other two
       ''' overloads.
       ''' </summary>
       Private Overloads Sub DrawShadow(ByVal g As SvgGraphics, ByVal Rect As RectangleF, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
           If (Not m_Style.Shadow.Offset.IsEmpty) AndAlso (Me.Font IsNot Nothing) Then
               Dim RS As RectangleF = Rect
               Select Case m_Style.Shadow.Postion
                   Case Shadow.ShadowPositions.BottomLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.BottomRight
                       RS.Offset(m_Style.Shadow.Offset.X, m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopLeft
                       RS.Offset(-m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
                   Case Shadow.ShadowPositions.TopRight
                       RS.Offset(m_Style.Shadow.Offset.X, -m_Style.Shadow.Offset.Y)
               End Select

               Using Path As New GraphicsPath
                   Using sr As New StringFormat
                       sr.Alignment = m_Alignment
                       sr.LineAlignment = m_LineAlignment
                       sr.FormatFlags = m_FormatFlags
                       sr.Trimming = m_Trimming
                       Using fnt As New Font(Me.Font.FontFamily, Me.Font.Size * zoom, Me.Font.Style)
                           Path.AddString(If(Me.Text, String.Empty), Me.Font.FontFamily, CInt(Me.Font.Style), Me.Font.Size * zoom, RS, sr)
                       End Using
                   End Using
                   AddTr(Path, dx, dy, zoom)

                   ' The tile size rule here also matches the other shadow overloads: a positive
                   ' Length gives a fixed square, otherwise the padded shape bounds.
                   If (m_Style.Shadow.Gradient IsNot Nothing) AndAlso m_Style.Shadow.Gradient.Enabled Then
                       Dim DimX As Single, DimY As Single

                       If (m_Style.Shadow.Gradient.Length > 0) Then
                           DimX = m_Style.Shadow.Gradient.Length
                           DimY = m_Style.Shadow.Gradient.Length
                       Else
                           DimX = (Me.X1 - Me.X + 2 * Me.GetDimX()) * zoom
                           DimY = (Me.Y1 - Me.Y + 2 * Me.GetDimY()) * zoom
                       End If

                       Dim RectShapeGradient As New RectangleF((Me.X - Me.GetDimX() + dx) * zoom, (Me.Y - Me.GetDimY() + dy) * zoom, DimX, DimY)
                       Using linearGrBrush As New LinearGradientBrush(RectShapeGradient, m_Style.Shadow.FromArgb, FromArgb(m_Style.Shadow.Gradient.EndColor, m_Style.Shadow.Gradient.EndAlpha), CSng(m_Style.Shadow.Gradient.Angle), True)
                           linearGrBrush.SetBlendTriangularShape(m_Style.Shadow.Gradient.EndColorPosition, 0.95F)
                           linearGrBrush.WrapMode = WrapMode.TileFlipXY
                           g.FillPath(linearGrBrush, Path)
                       End Using
                   Else
                       Using B As New SolidBrush(m_Style.Shadow.FromArgb)
                           g.FillPath(B, Path)
                       End Using
                   End If
               End Using
           End If
       End Sub

	''' <summary>
	''' Returns the fixed type name, so lists and the property grid show "Text Box" instead of the
	''' class path.
	''' </summary>
	Public Overrides Function ToString() As String
		Return Me.ShapeType
	End Function

   End Class

   ''' <summary>
   ''' Property-grid editor that opens a modal text dialog through EventSink, so the dialog itself
   ''' lives outside this class.
   ''' </summary>
   Public Class TextEditor
       Inherits UITypeEditor

       Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
           Return UITypeEditorEditStyle.Modal
       End Function

       ''' <summary>
       ''' If the host supplies no IWindowsFormsEditorService, the value is returned untouched. Text
       ''' and DiaRes are read after the call. DiaRes starts as DialogResult.None (0), so unless the
       ''' handler sets it to OK the original value comes back. A Nothing value is shown to the
       ''' dialog as an empty string.
       ''' </summary>
       Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
           Dim service As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

           If (service IsNot Nothing) Then
               Dim Text As String = ""
               If (value IsNot Nothing) Then
                   Text = value.ToString()
               End If

               Dim DiaRes As DialogResult
               EventSink.OnOpenTextEditor(service, Text, DiaRes, False)
               If (DiaRes = DialogResult.OK) Then
                   value = Text
               End If
           End If

           Return value
       End Function

   End Class

   ''' <summary>
   ''' Same modal pattern as TextEditor, but it opens a field selector through
   ''' EventSink.OnOpenFieldSelector.
   ''' </summary>
   Public Class FieldSelector
       Inherits UITypeEditor

       Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
           Return UITypeEditorEditStyle.Modal
       End Function

       ''' <summary>
       ''' The flow matches TextEditor.EditValue. The chosen text replaces the value only when
       ''' DiaRes comes back as OK, and a missing editor service or any other result returns the
       ''' value unchanged.
       ''' </summary>
       Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
           Dim service As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

           If (service IsNot Nothing) Then
               Dim Text As String = ""
               If (value IsNot Nothing) Then
                   Text = value.ToString()
               End If

               Dim DiaRes As DialogResult
               EventSink.OnOpenFieldSelector(service, Text, DiaRes)
               If (DiaRes = DialogResult.OK) Then
                   value = Text
               End If
           End If

           Return value
       End Function

   End Class
