' Draws a progress-style bar shape that fills part of its rectangle according to a numeric value
' measured against a maximum. The fill is either one continuous rectangle or a row of equal
' blocks, and optional tick marks can be added. Each of the three Draw overloads (GDI+ Graphics,
' GdiGraphics and SvgGraphics) first lets the inherited rectangle draw itself, then calls the
' matching DrawBlocks overload; the three DrawBlocks copies share the same arithmetic. DrawBlocks
' builds a path for each block, gets the fill brush from GetBlockFill and the border from
' DrawBlockOutline, then adds the ticks and finally redraws the frame unfilled on top. Every
' property setter calls OnChanged, and Value stays text until DrawBlocks parses it at draw time.
Imports System.Windows.Forms
Imports SvgNet.SvgGdi
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Xml.Serialization

''' <summary>
''' A rounded-rectangle shape whose inherited rectangle properties describe the outer frame. The
''' Block* properties and fields below describe only the blocks drawn inside that frame.
''' </summary>
<Serializable()> _
Public Class BlockBar
    Inherits RRect
#Region " Dynamic Data Items "

    ''' <summary>
    ''' Pen color, width, dash style and dash cap are read only by DrawBlockOutline, so they shape
    ''' block borders and are not used by this class's tick or frame drawing.
    ''' </summary>
    Private m_BlockPenColor As Color
    Private m_BlockPenWidth As Single
    Private m_BlockDashStyle As DashStyle
    Private m_BlockDashCap As DashCap
    ''' <summary>
    ''' Opacity of the solid block fill and of the linear gradient's start color, from 0
    ''' (transparent) to 255 (opaque). The BlockAlpha setter clamps values to that range.
    ''' </summary>
    Private m_BlockAlpha As Integer = 255
    Private m_BlockColor As Color
    ''' <summary>
    ''' Value units per block. Max divided by this gives the number of block slots across the bar,
    ''' and Value divided by it gives how many blocks are drawn. Zero or a negative number leaves
    ''' both counts and the slot width at zero, so the Blocks style draws nothing and every tick
    ''' collapses onto the left edge.
    ''' </summary>
    Private m_BlockIncrement As Integer
    ''' <summary>
    ''' Corner radius given to each block's RRect, separate from the frame's own Corner.
    ''' </summary>
    Private m_BlockRadius As Integer
    Private m_BlockFilled As Boolean
    Private m_BlockGradient As Gradient
    Private m_BlockHatch As Hatch
    Private m_BlockShadow As Shadow
    Private m_BlockOutline As Outline
    ''' <summary>
    ''' Continuous draws one rectangle whose width follows Value/Max; any other value draws discrete
    ''' blocks.
    ''' </summary>
    Private m_BlockStyle As BlockStyles = BlockStyles.Continuous
    ''' <summary>
    ''' When True, DrawBlocks adds MajorTicks - 1 vertical marks, spaced by the block slot width
    ''' rather than by MajorTicks.
    ''' </summary>
    Private m_Ticks As Boolean = True
    ''' <summary>
    ''' Only MajorTicks - 1 marks are drawn, so a value of 1 or less draws none.
    ''' </summary>
    Private m_MajorTicks As Integer = 10
    Private m_TickWidth As Single = 1.0F
    Private m_TickColor As Color = Color.Black
    ''' <summary>
    ''' Inset applied to each block, and to the continuous bar, inside its slot; a new Padding is
    ''' zero on all sides.
    ''' </summary>
    Private m_Padding As New Padding
    ''' <summary>
    ''' The value that counts as a full bar. Value is divided by it in both styles, so zero or less
    ''' gives no continuous width and no blocks.
    ''' </summary>
    Private m_Max As Integer
    ''' <summary>
    ''' Stored as text so the field editor can supply it. DrawBlocks converts it to a rounded
    ''' integer on every draw and treats empty or non-numeric text as zero.
    ''' </summary>
    Private m_Value As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' The default bar is 150 by 50. Both constructors run Initialize before endMoveRedim.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Width = 150
        Me.Height = 50
        Me.Initialize()
        Me.endMoveRedim()
    End Sub

    ''' <summary>
    ''' Takes the corner points (x, y) and (x1, y1) through the base constructor and keeps that
    ''' size. Copy uses this constructor to clone a bar at the same position.
    ''' </summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        Me.Initialize()
        Me.endMoveRedim()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Sets all block settings to their defaults, repeating some field initializers such as style
    ''' Continuous and alpha 255. Ticks and padding keep their field initializers. The frame's
    ''' Corner is forced to 0, so the outer rectangle starts square.
    ''' </summary>
    Private Sub Initialize()
        Me.Corner = 0
        Me.m_BlockPenColor = Color.Black
        Me.m_BlockPenWidth = 1.0F
        Me.m_BlockFilled = True
        Me.m_BlockGradient = New Gradient
        Me.m_BlockHatch = New Hatch
        Me.m_BlockShadow = New Shadow
        Me.m_BlockOutline = New Outline
        ' The default outline is disabled, so DrawBlockOutline draws nothing for an unselected bar
        ' until the outline is enabled.
        Me.m_BlockOutline.Enabled = False
        Me.m_BlockStyle = BlockStyles.Continuous
        Me.m_BlockAlpha = 255
        Me.m_BlockIncrement = 10
        Me.m_BlockColor = Color.Green
        Me.m_BlockRadius = 0
        Me.m_Max = 100
        ' With Max 100 and increment 10, the default value 20 fills two of ten blocks, or a fifth
        ' of the width in Continuous style.
        Me.m_Value = "20"

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The name shown in the property grid; ToString returns it as well.
    ''' </summary>
    <Description("The Type of Shape.")> _
    <DisplayName("Type")> _
    <Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Block Bar"
        End Get
    End Property

#End Region

#Region " Standard Block Properties and Methods "

    ''' <summary>
    ''' Clones by constructing a new bar on the same corners and passing both bars to the inherited
    ''' two-argument Copy. The new bar's constructor has already run Initialize, so the clone holds
    ''' default block settings before Copy runs.
    ''' </summary>
    Public Overrides Function Copy() As Shape

        Dim lC As BlockBar = New BlockBar(Me.X, Me.Y, Me.X1, Me.Y1)

        Me.Copy(Me, lC)

        Return lC

    End Function

    ''' <summary>
    ''' Selecting a bar stores a fresh clone in Undo. Undo therefore holds the state at the moment
    ''' of selection, and later property edits do not change that snapshot.
    ''' </summary>
    Public Overrides Sub [Select]()

        Me.Undo = Me.Copy

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Like every setter below, this one calls OnChanged after storing the value, so each change
    ''' raises the shape's change notification.
    ''' </summary>
    <Category("Appearance")> _
    <DisplayName("Ticks")> _
    <Description("Enable Ticks on the Block Bar.")> _
    Public Property Ticks() As Boolean
        Get
            Return Me.m_Ticks
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Ticks = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The tick count is independent of tick spacing. DrawBlocks places MajorTicks - 1 ticks one
    ''' block slot apart, so with 10 slots and MajorTicks 5 only the first four slot boundaries get
    ''' ticks, and with MajorTicks 15 the last ticks fall past the right edge.
    ''' </summary>
    <Category("Appearance")> _
    <DisplayName("Major Ticks")> _
    <Description("The Major Ticks of the Block Bar.")> _
    Public Property MajorTicks() As Integer
        Get
            Return Me.m_MajorTicks
        End Get
        Set(ByVal Value As Integer)
            Me.m_MajorTicks = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Used both as the width of the tick rectangle and as the width of the pen that strokes it.
    ''' PenWidthList supplies the choices shown in the property grid.
    ''' </summary>
    <Category("Appearance")> _
    <DisplayName("Tick Width")> _
    <Description("The Tick Width of the Block Bar.")> _
    <TypeConverterAttribute(GetType(PenWidthList))> _
    Public Property TickWidth() As Single
        Get
            Return Me.m_TickWidth
        End Get
        Set(ByVal Value As Single)
            Me.m_TickWidth = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore leaves this Color out of XmlSerializer output, so a bar read back from XML gets
    ''' Color.Black from the field initializer.
    ''' </summary>
    <Category("Appearance")> _
    <XmlIgnore()> _
    <DisplayName("Tick Color")> _
    <Description("The Tick Color for the Block Bar.")> _
    Public Property TickColor() As System.Drawing.Color
        Get
            Return Me.m_TickColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.m_TickColor = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Left and Top shift each block inside its slot, and Horizontal and Vertical (left+right,
    ''' top+bottom) shrink it.
    ''' </summary>
    <Category("Appearance")> _
    <DisplayName("Padding")> _
    <Description("The Padding of the Block Bar.")> _
    Public Property Padding() As System.Windows.Forms.Padding
        Get
            Return Me.m_Padding
        End Get
        Set(ByVal Value As System.Windows.Forms.Padding)
            Me.m_Padding = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides any base member named Max. Code that holds the object as a base type reaches
    ''' that base member, not this one.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Maximum")> _
    <Description("The Block Maximum Value of the Block Bar.")> _
    Public Shadows Property Max() As Integer
        Get
            Return Me.m_Max
        End Get
        Set(ByVal Value As Integer)
            Me.m_Max = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Text value edited through FieldSelector. The setter does not check it, and DrawBlocks
    ''' ignores it unless IsNumeric accepts it.
    ''' </summary>
    <Editor(GetType(FieldSelector), GetType(UITypeEditor))> _
    <Category("Blocks")> _
    <DisplayName("Block Value")> _
    <Description("The Value of the Block Bar.")> _
    Public Shadows Property Value() As String
        Get
            Return Me.m_Value
        End Get
        Set(ByVal Value As String)
            Me.m_Value = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore applies here too, so after an XML reload the block pen color is the Initialize
    ''' default, black.
    ''' </summary>
    <Category("Blocks")> _
    <XmlIgnore()> _
    <DisplayName("Block Pen Color")> _
    <Description("The Block Pen Color for the Block Bar.")> _
    Public Property BlockPenColor() As System.Drawing.Color
        Get
            Return Me.m_BlockPenColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.m_BlockPenColor = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Blocks")> _
    <DisplayName("Block Pen Width")> _
    <Description("The Block Pen Width for the Block Bar.")> _
    <TypeConverterAttribute(GetType(PenWidthList))> _
    Public Property BlockPenWidth() As Single
        Get
            Return Me.m_BlockPenWidth
        End Get
        Set(ByVal Value As Single)
            Me.m_BlockPenWidth = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Applied only to the solid outline pen in DrawBlockOutline; the gradient pen from
    ''' GetBlockOutline is created without it.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Dash Style")> _
    <Description("The Block Dash Style.")> _
    Public Property BlockDashStyle() As System.Drawing.Drawing2D.DashStyle
        Get
            Return Me.m_BlockDashStyle
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.DashStyle)
            Me.m_BlockDashStyle = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Blocks")> _
    <DisplayName("Block Dash Cap")> _
    <Description("The Block Dash Cap Style.")> _
    Public Property BlockDashCap() As System.Drawing.Drawing2D.DashCap
        Get
            Return Me.m_BlockDashCap
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.DashCap)
            Me.m_BlockDashCap = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Quotients that are not whole numbers are rounded: Max 100 with increment 15 gives 7 slots,
    ''' each a seventh of the width.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Increment")> _
    <Description("The Block Increment of the Block Bar.")> _
    Public Property BlockIncrement() As Integer
        Get
            Return Me.m_BlockIncrement
        End Get
        Set(ByVal Value As Integer)
            Me.m_BlockIncrement = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Serves as the start color of the linear gradient, the color of the solid fill and the
    ''' background color of the hatch brush.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Color")> _
    <Description("The Block Color of the Block Bar.")> _
    Public Property BlockColor() As System.Drawing.Color
        Get
            Return Me.m_BlockColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.m_BlockColor = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Blocks")> _
    <DisplayName("Block Radius")> _
    <Description("The Block Radius of the Block Bar.")> _
    Public Property BlockRadius() As Integer
        Get
            Return Me.m_BlockRadius
        End Get
        Set(ByVal Value As Integer)
            Me.m_BlockRadius = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Blocks")> _
    <DisplayName("Block Style")> _
    <Description("The Block Style of the Block Bar.")> _
    Public Property BlockStyle() As BlockStyles
        Get
            Return Me.m_BlockStyle
        End Get
        Set(ByVal Value As BlockStyles)
            Me.m_BlockStyle = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' The hatch is used only when BlockFilled is False; a filled bar ignores it even when the
    ''' hatch is enabled.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Hatch")> _
    <Description("The Block Shape is Filled with a Hatch Pattern.")> _
    Public Property BlockHatch() As Hatch
        Get
            Return Me.m_BlockHatch
        End Get
        Set(ByVal value As Hatch)
            Me.m_BlockHatch = value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' True fills through GetBlockFill (gradient or solid color). False falls back to the hatch, or
    ''' leaves the blocks unfilled.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Filled")> _
    <Description("The Block Shape is Filled or Unfilled.")> _
    Public Property BlockFilled() As Boolean
        Get
            Return Me.m_BlockFilled
        End Get
        Set(ByVal Value As Boolean)
            Me.m_BlockFilled = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' When Enabled, the gradient replaces the solid block fill. A Nothing value is replaced with a
    ''' new Gradient the next time GetBlockFill runs.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Gradient")> _
    <Description("The Block Shape is Filled with a Gradient.")> _
    Public Property BlockGradient() As Gradient
        Get
            Return Me.m_BlockGradient
        End Get
        Set(ByVal Value As Gradient)
            Me.m_BlockGradient = Value
            Me.OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Drawn around each block only while Enabled or while the bar is selected. Behind decides
    ''' whether it is drawn under or over the fill.
    ''' </summary>
    <Category("Blocks")> _
    <DisplayName("Block Outline")> _
    <Description("The Block Shape Outline.")> _
    Public Property BlockOutline() As Outline
        Get
            Return Me.m_BlockOutline
        End Get
        Set(ByVal Value As Outline)
            Me.m_BlockOutline = Value
            Me.OnChanged()
        End Set
    End Property

    <Category("Blocks")> _
    <DisplayName("Block Alpha")> _
    <Description("The Block Shape Transparency.")> _
    Public Property BlockAlpha() As Integer
        Get
            Return Me.m_BlockAlpha
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range input is clamped rather than rejected: 300 stores 255 and -5 stores 0.
            If value < 0 Then
                Me.m_BlockAlpha = 0
            ElseIf value > 255 Then
                Me.m_BlockAlpha = 255
            Else
                Me.m_BlockAlpha = value
            End If

            Me.OnChanged()
        End Set
    End Property

#End Region

#Region " Drawing Methods "

    ''' <summary>
    ''' Draws the base frame first, then the blocks, ticks and the unfilled frame on top. Any
    ''' exception from either step is caught and dropped, so a failure partway through leaves a
    ''' partly drawn bar and no error reaches the caller.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Try

            MyBase.Draw(g, dx, dy, zoom)

            Me.DrawBlocks(g, dx, dy, zoom)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The GdiGraphics version of the same sequence, with the same exception handling.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Try

            MyBase.Draw(g, dx, dy, zoom)

            Me.DrawBlocks(g, dx, dy, zoom)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The SvgGraphics version. The overload chosen by the caller decides which DrawBlocks and
    ''' DrawBlockOutline overloads run.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Try

            MyBase.Draw(g, dx, dy, zoom)

            Me.DrawBlocks(g, dx, dy, zoom)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works out the block geometry in zoomed, offset coordinates and draws blocks, ticks and frame
    ''' on a GDI+ Graphics. The two overloads after it repeat this logic line for line for the other
    ''' graphics types, so a change here has to be repeated in both of them to keep the outputs
    ''' matching.
    ''' </summary>
    Private Sub DrawBlocks(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Dim barWidth As Single
        Dim maxnumbars As Integer
        Dim maxblocks As Integer
        Dim barvalueasnumber As Integer

        'Setup a rectangle from upper left to lower right
        Dim tempRect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)

        'The start coordinates will be the main rectangle corner points
        Dim barX As Single = tempRect.X

        ' We need 3 variables for this:
        ' - maxnumbars
        ' - maxblocks
        ' - barWidth
        'The max number of blocks - you have 20 boxes with an increment of 5
        ' = maxnumbars, and 20 = maxblocks
        'get the width of each block for the main rectangle
        '180/20 = 9 width of each block

        maxnumbars = 0
        maxblocks = 0
        barvalueasnumber = 0
        barWidth = 0

        ' Empty or non-numeric text leaves the value at zero. That draws no blocks, and with zero
        ' padding a zero-width continuous bar.
        If Not String.IsNullOrEmpty(Me.m_Value) AndAlso IsNumeric(Me.m_Value) Then
            ' Rounds half away from zero before converting, so "20.5" gives 21 and "-2.5" gives
            ' -3, where a plain CInt would turn 20.5 into 20.
            barvalueasnumber = CInt(Math.Round(CDbl(Me.m_Value), MidpointRounding.AwayFromZero))
        End If

        ' The / operator yields a Double, and assigning it to the Integer rounds to the nearest
        ' whole number with ties going to even. Max 100 gives 10 slots with increment 10, 7 slots
        ' with 15 (6.67) and 2 slots with 40 (2.5).
        If Me.m_BlockIncrement > 0 Then maxnumbars = (Me.m_Max / Me.m_BlockIncrement)
        ' Slot width in drawn units. A 150-wide bar at zoom 1 with 10 slots gives 15, and the
        ' result stays fractional because barWidth is a Single.
        If maxnumbars > 0 Then barWidth = (tempRect.Width / maxnumbars)

        ' Algebraically this is Value divided by the increment, rounded the same way. Max 100,
        ' increment 10 and value 20 give 10 / 5 = 2 blocks, and value 25 gives 2.5, stored as 2.
        ' Value is not capped at Max, so 150 gives 15 blocks, which is more than the ten slots.
        If barvalueasnumber > 0 AndAlso barWidth > 0 AndAlso _
        Me.m_BlockIncrement > 0 AndAlso Me.m_Max > 0 Then maxblocks = Me.m_Max / Me.m_BlockIncrement / (Me.m_Max / barvalueasnumber)

        ' Only Continuous is matched by name; any other style value uses the block loop.
        Select Case Me.m_BlockStyle

            Case BlockStyles.Continuous

                Dim tempX As Integer = 0

                'Tempx will equal barvalueasnumber, up to and equal to m_maxvalue
                If Me.m_Max > 0 Then
                    ' The filled share of the width: 150 * (20 / 100) = 30. The division stays in
                    ' Double until the assignment to Integer rounds it.
                    tempX = tempRect.Width * (barvalueasnumber / Me.m_Max)
                End If

                ' The RRect is used here only to produce the path, and it is disposed when the
                ' Using ends.
                Using lRectX As New RRect

                    With lRectX

                        .PosX = CInt(tempRect.X + Me.m_Padding.Left)

                        .PosY = CInt(tempRect.Y + Me.m_Padding.Top)

                        ' Both paddings come off the filled width, so with Left 2 and Right 2 a
                        ' fill of 30 becomes 26.
                        .Width = tempX - Me.m_Padding.Horizontal

                        .Height = CInt(tempRect.Height - Me.m_Padding.Vertical)

                        .Corner = Me.m_BlockRadius

                    End With

                    Using tPath As New GraphicsPath

                        ' AddGp adds the block's rectangle to the path, then AddTr runs on the
                        ' same path with this bar's offsets and zoom. The fill and both outline
                        ' calls below all use this one path.
                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        ' Outlines marked Behind are drawn before the fill, so the fill covers the
                        ' inner half of their stroke.
                        If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        ' Filled takes precedence over the hatch. A Nothing brush, which
                        ' GetBlockFill returns for an unknown gradient type, leaves the block
                        ' unfilled.
                        If Me.m_BlockFilled Then
                            Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                            End Using
                        ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                            ' The hatch lines use the hatch's own color, and the gaps between them
                            ' show BlockColor.
                            Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                g.FillPath(h, tPath)
                            End Using
                        End If

                        ' Outlines not marked Behind are drawn after the fill, on top of it.
                        If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                    End Using

                End Using

            ' Draws maxblocks blocks from left to right, each in one slot barWidth wide. When
            ' maxblocks is 0 the loop body never runs.
            Case Else

                For LoopCount As Integer = 1 To maxblocks

                    'Make the first rectangle
                    Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                    'Inset rectangle
                    Using lRectX As New RRect

                        With lRectX

                            ' Each block is inset inside its slot. With a slot of 15 and Left and
                            ' Right padding of 2, the block starts 2 units in and is CInt(11)
                            ' wide, which leaves a 4-unit gap between neighbouring blocks.
                            .PosX = CInt(tempRect3.X + Me.m_Padding.Left)

                            .PosY = CInt(tempRect3.Y + Me.m_Padding.Top)

                            .Width = CInt(tempRect3.Width - Me.m_Padding.Horizontal)

                            .Height = CInt(tempRect3.Height - Me.m_Padding.Vertical)

                            .Corner = Me.m_BlockRadius

                        End With

                        Using tPath As New GraphicsPath

                            lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                            If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                            If Me.m_BlockFilled Then
                                Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                    If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                                End Using
                            ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                                Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                    g.FillPath(h, tPath)
                                End Using
                            End If

                            If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        End Using

                    End Using

                    ' barX advances by the unrounded barWidth, so each block's rounding is done on
                    ' its own position and does not build up along the row.
                    barX += barWidth

                Next

        End Select

        'If m_Ticks is true, then put in the ticks
        If Me.m_Ticks Then

            'Reset the original start point for the ticks
            barX = tempRect.X + barWidth

            ' Ticks start one slot in from the left edge, so the bar's left edge gets no tick.
            ' With 10 slots of 15 and the default MajorTicks of 10, the nine ticks fall on the
            ' inner slot boundaries at 15, 30, ... 135 units from the left.
            For LoopCount As Integer = 1 To Me.MajorTicks - 1

                'Make the first rectangle
                Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                'Make the tick rectangle
                Using lRectX As New RRect

                    With lRectX

                        .PosX = tempRect3.X

                        .PosY = tempRect3.Y

                        .Width = Me.m_TickWidth

                        .Height = MyBase.Height

                        .PenColor = Me.m_TickColor

                        .PenWidth = Me.m_TickWidth

                        ' The tick RRect takes the same Rotation, Shear and Warp settings as the
                        ' bar before its path is built.
                        .Rotation = Me.Rotation

                        .Shear = Me.Shear

                        .Warp = Me.Warp

                        .Filled = True

                        .FillColor = Me.m_TickColor

                        .Selected = False

                        .Corner = 0

                    End With

                    Using tPath As New GraphicsPath

                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        ' The tick path is stroked with TickColor at TickWidth through a pen that
                        ' is disposed after this single path.
                        Using tickPen As New Pen(Me.m_TickColor, Me.m_TickWidth)
                            g.DrawPath(tickPen, tPath)
                        End Using

                    End Using

                End Using

                barX += barWidth

            Next

        End If

        'Draw the outline
        Using lRectX As New RRect(Me.X, Me.Y, Me.X1, Me.Y1)

            ' After Copy(Me), Corner, Filled and Selected are set explicitly so that the frame is
            ' redrawn unfilled and unselected and does not paint over the blocks and ticks drawn
            ' before it.
            lRectX.Copy(Me)

            lRectX.Corner = Me.Corner

            lRectX.Filled = False

            lRectX.Selected = False

            ' Drawn last so the border lies on top of the blocks and ticks.
            lRectX.Draw(g, dx, dy, zoom)

        End Using

    End Sub

    ''' <summary>
    ''' The GdiGraphics copy of the Graphics DrawBlocks above. Its paths are filled and stroked
    ''' through the GdiGraphics object, and its outlines go to the GdiGraphics overload of
    ''' DrawBlockOutline.
    ''' </summary>
    Private Sub DrawBlocks(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Dim barWidth As Single
        Dim maxnumbars As Integer
        Dim maxblocks As Integer
        Dim barvalueasnumber As Integer

        'Setup a rectangle from upper left to lower right
        Dim tempRect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)

        'The start coordinates will be the main rectangle corner points
        Dim barX As Single = tempRect.X

        ' We need 3 variables for this:
        ' - maxnumbars
        ' - maxblocks
        ' - barWidth
        'The max number of blocks - you have 20 boxes with an increment of 5
        ' = maxnumbars, and 20 = maxblocks
        'get the width of each block for the main rectangle
        '180/20 = 9 width of each block

        maxnumbars = 0
        maxblocks = 0
        barvalueasnumber = 0
        barWidth = 0

        If Not String.IsNullOrEmpty(Me.m_Value) AndAlso IsNumeric(Me.m_Value) Then
            ' Uses the same rounding as the Graphics version, so "7.5" becomes 8.
            barvalueasnumber = CInt(Math.Round(CDbl(Me.m_Value), MidpointRounding.AwayFromZero))
        End If

        If Me.m_BlockIncrement > 0 Then maxnumbars = (Me.m_Max / Me.m_BlockIncrement)
        If maxnumbars > 0 Then barWidth = (tempRect.Width / maxnumbars)

        ' The block count is computed the same way. Value 35 with Max 100 and increment 10 gives
        ' 3.5, which is stored as 4 because ties go to even.
        If barvalueasnumber > 0 AndAlso barWidth > 0 AndAlso _
        Me.m_BlockIncrement > 0 AndAlso Me.m_Max > 0 Then maxblocks = Me.m_Max / Me.m_BlockIncrement / (Me.m_Max / barvalueasnumber)

        Select Case Me.m_BlockStyle

            Case BlockStyles.Continuous

                Dim tempX As Integer = 0

                'Tempx will equal barvalueasnumber, up to and equal to m_maxvalue
                If Me.m_Max > 0 Then
                    ' For example, value 75 with Max 100 on a 200-wide bar gives 150.
                    tempX = tempRect.Width * (barvalueasnumber / Me.m_Max)
                End If

                Using lRectX As New RRect

                    With lRectX

                        .PosX = CInt(tempRect.X + Me.m_Padding.Left)

                        .PosY = CInt(tempRect.Y + Me.m_Padding.Top)

                        .Width = tempX - Me.m_Padding.Horizontal

                        .Height = CInt(tempRect.Height - Me.m_Padding.Vertical)

                        .Corner = Me.m_BlockRadius

                    End With

                    Using tPath As New GraphicsPath

                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        If Me.m_BlockFilled Then
                            Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                            End Using
                        ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                            Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                g.FillPath(h, tPath)
                            End Using
                        End If

                        If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                    End Using

                End Using

            Case Else

                ' The same slot-by-slot block loop as in the Graphics version.
                For LoopCount As Integer = 1 To maxblocks

                    'Make the first rectangle
                    Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                    'Inset rectangle
                    Using lRectX As New RRect

                        With lRectX

                            .PosX = CInt(tempRect3.X + Me.m_Padding.Left)

                            .PosY = CInt(tempRect3.Y + Me.m_Padding.Top)

                            .Width = CInt(tempRect3.Width - Me.m_Padding.Horizontal)

                            .Height = CInt(tempRect3.Height - Me.m_Padding.Vertical)

                            .Corner = Me.m_BlockRadius

                        End With

                        Using tPath As New GraphicsPath

                            lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                            If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                            If Me.m_BlockFilled Then
                                Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                    If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                                End Using
                            ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                                Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                    g.FillPath(h, tPath)
                                End Using
                            End If

                            If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        End Using

                    End Using

                    barX += barWidth

                Next

        End Select

        'If m_Ticks is true, then put in the ticks
        If Me.m_Ticks Then

            'Reset the original start point for the ticks
            barX = tempRect.X + barWidth

            ' The same spacing rule applies: MajorTicks - 1 marks, each one slot apart.
            For LoopCount As Integer = 1 To Me.MajorTicks - 1

                'Make the first rectangle
                Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                'Make the tick rectangle
                Using lRectX As New RRect

                    With lRectX

                        .PosX = tempRect3.X

                        .PosY = tempRect3.Y

                        .Width = Me.m_TickWidth

                        .Height = MyBase.Height

                        .PenColor = Me.m_TickColor

                        .PenWidth = Me.m_TickWidth

                        .Rotation = Me.Rotation

                        .Shear = Me.Shear

                        .Warp = Me.Warp

                        .Filled = True

                        .FillColor = Me.m_TickColor

                        .Selected = False

                        .Corner = 0

                    End With

                    Using tPath As New GraphicsPath

                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        Using tickPen As New Pen(Me.m_TickColor, Me.m_TickWidth)
                            g.DrawPath(tickPen, tPath)
                        End Using

                    End Using

                End Using

                barX += barWidth

            Next

        End If

        'Draw the outline
        Using lRectX As New RRect(Me.X, Me.Y, Me.X1, Me.Y1)

            lRectX.Copy(Me)

            lRectX.Corner = Me.Corner

            lRectX.Filled = False

            lRectX.Selected = False

            ' The frame is drawn through RRect's GdiGraphics Draw overload.
            lRectX.Draw(g, dx, dy, zoom)

        End Using

    End Sub

    ''' <summary>
    ''' The SvgGraphics copy. Every path is emitted through the SvgGraphics object, so the blocks
    ''' and ticks use the same geometry as the other two versions.
    ''' </summary>
    Private Sub DrawBlocks(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Dim barWidth As Single
        Dim maxnumbars As Integer
        Dim maxblocks As Integer
        Dim barvalueasnumber As Integer

        'Setup a rectangle from upper left to lower right
        Dim tempRect As New RectangleF((Me.X + dx) * zoom, (Me.Y + dy) * zoom, (Me.X1 - Me.X) * zoom, (Me.Y1 - Me.Y) * zoom)

        'The start coordinates will be the main rectangle corner points
        Dim barX As Single = tempRect.X

        ' We need 3 variables for this:
        ' - maxnumbars
        ' - maxblocks
        ' - barWidth
        'The max number of blocks - you have 20 boxes with an increment of 5
        ' = maxnumbars, and 20 = maxblocks
        'get the width of each block for the main rectangle
        '180/20 = 9 width of each block

        maxnumbars = 0
        maxblocks = 0
        barvalueasnumber = 0
        barWidth = 0

        If Not String.IsNullOrEmpty(Me.m_Value) AndAlso IsNumeric(Me.m_Value) Then
            ' Empty or non-numeric text again counts as zero here.
            barvalueasnumber = CInt(Math.Round(CDbl(Me.m_Value), MidpointRounding.AwayFromZero))
        End If

        If Me.m_BlockIncrement > 0 Then maxnumbars = (Me.m_Max / Me.m_BlockIncrement)
        If maxnumbars > 0 Then barWidth = (tempRect.Width / maxnumbars)

        ' A value of 0 or less leaves maxblocks at 0, so the block loop below draws nothing.
        If barvalueasnumber > 0 AndAlso barWidth > 0 AndAlso _
        Me.m_BlockIncrement > 0 AndAlso Me.m_Max > 0 Then maxblocks = Me.m_Max / Me.m_BlockIncrement / (Me.m_Max / barvalueasnumber)

        Select Case Me.m_BlockStyle

            Case BlockStyles.Continuous

                Dim tempX As Integer = 0

                'Tempx will equal barvalueasnumber, up to and equal to m_maxvalue
                If Me.m_Max > 0 Then
                    tempX = tempRect.Width * (barvalueasnumber / Me.m_Max)
                End If

                Using lRectX As New RRect

                    With lRectX

                        .PosX = CInt(tempRect.X + Me.m_Padding.Left)

                        .PosY = CInt(tempRect.Y + Me.m_Padding.Top)

                        .Width = tempX - Me.m_Padding.Horizontal

                        .Height = CInt(tempRect.Height - Me.m_Padding.Vertical)

                        .Corner = Me.m_BlockRadius

                    End With

                    Using tPath As New GraphicsPath

                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        If Me.m_BlockFilled Then
                            ' GetBlockFill returns an ordinary GDI+ brush, and it is passed to
                            ' SvgGraphics.FillPath here.
                            Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                            End Using
                        ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                            Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                g.FillPath(h, tPath)
                            End Using
                        End If

                        If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                    End Using

                End Using

            Case Else

                ' The same block loop, emitting one path per filled slot.
                For LoopCount As Integer = 1 To maxblocks

                    'Make the first rectangle
                    Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                    'Inset rectangle
                    Using lRectX As New RRect

                        With lRectX

                            .PosX = CInt(tempRect3.X + Me.m_Padding.Left)

                            .PosY = CInt(tempRect3.Y + Me.m_Padding.Top)

                            .Width = CInt(tempRect3.Width - Me.m_Padding.Horizontal)

                            .Height = CInt(tempRect3.Height - Me.m_Padding.Vertical)

                            .Corner = Me.m_BlockRadius

                        End With

                        Using tPath As New GraphicsPath

                            lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                            If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                            If Me.m_BlockFilled Then
                                Using BlockBrush As Brush = Me.GetBlockFill(tPath, dx, dy, zoom)
                                    If BlockBrush IsNot Nothing Then g.FillPath(BlockBrush, tPath)
                                End Using
                            ElseIf Me.m_BlockHatch IsNot Nothing AndAlso Me.m_BlockHatch.Enabled Then
                                Using h As New HatchBrush(Me.m_BlockHatch.Style, Me.m_BlockHatch.Color, Me.m_BlockColor)
                                    g.FillPath(h, tPath)
                                End Using
                            End If

                            If Me.m_BlockOutline IsNot Nothing AndAlso Not Me.m_BlockOutline.Behind Then Me.DrawBlockOutline(g, tPath, dx, dy, zoom)

                        End Using

                    End Using

                    barX += barWidth

                Next

        End Select

        'If m_Ticks is true, then put in the ticks
        If Me.m_Ticks Then

            'Reset the original start point for the ticks
            barX = tempRect.X + barWidth

            ' The same tick placement, starting one slot in from the left edge.
            For LoopCount As Integer = 1 To Me.MajorTicks - 1

                'Make the first rectangle
                Dim tempRect3 As New RectangleF(barX, tempRect.Y, barWidth, tempRect.Height)

                'Make the tick rectangle
                Using lRectX As New RRect

                    With lRectX

                        .PosX = tempRect3.X

                        .PosY = tempRect3.Y

                        .Width = Me.m_TickWidth

                        .Height = MyBase.Height

                        .PenColor = Me.m_TickColor

                        .PenWidth = Me.m_TickWidth

                        .Rotation = Me.Rotation

                        .Shear = Me.Shear

                        .Warp = Me.Warp

                        .Filled = True

                        .FillColor = Me.m_TickColor

                        .Selected = False

                        .Corner = 0

                    End With

                    Using tPath As New GraphicsPath

                        lRectX.AddGp(tPath, dx, dy, zoom) : Me.AddTr(tPath, dx, dy, zoom)

                        Using tickPen As New Pen(Me.m_TickColor, Me.m_TickWidth)
                            g.DrawPath(tickPen, tPath)
                        End Using

                    End Using

                End Using

                barX += barWidth

            Next

        End If

        'Draw the outline
        Using lRectX As New RRect(Me.X, Me.Y, Me.X1, Me.Y1)

            lRectX.Copy(Me)

            lRectX.Corner = Me.Corner

            lRectX.Filled = False

            lRectX.Selected = False

            ' The frame is drawn through RRect's SvgGraphics Draw overload.
            lRectX.Draw(g, dx, dy, zoom)

        End Using

    End Sub

    ''' <summary>
    ''' Strokes one block path. A selected bar always gets a red, half-transparent border one unit
    ''' wider. Otherwise a border appears only when the block outline is enabled: the gradient pen
    ''' is used if the outline gradient is enabled, and the solid pen built from the block pen
    ''' settings is used if not.
    ''' </summary>
    Private Sub DrawBlockOutline(ByVal g As Graphics, ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        ' The width is BlockPenWidth times zoom, with zoom floored at 0.1 by ScaledPenBlockWidth.
        ' The dash style and dash cap apply only to this pen.
        Using Pen As New Pen(Me.m_BlockPenColor, Me.ScaledPenBlockWidth(zoom))

            'Setup DashStyle and DashCap properties
            Pen.DashStyle = Me.m_BlockDashStyle
            Pen.DashCap = Me.m_BlockDashCap

            ' Draw a thicker red outline for selected nodes
            If Me.Selected Then
                Pen.Color = Color.Red
                ' FromArgb applies alpha 120 to the red, and the width grows by 1 whatever the
                ' zoom.
                Pen.Color = FromArgb(Pen.Color, 120)
                Pen.Width = Pen.Width + 1.0F
            End If

            ' Selection skips the Enabled check, so even a disabled outline is drawn while the bar
            ' is selected.
            If Me.Selected Then
                g.DrawPath(Pen, Path)
            Else

                ' Create Pen based on Outline Settings
                If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Enabled Then

                    ' Draw Outline with Gradient
                    If Me.m_BlockOutline.Gradient IsNot Nothing AndAlso Me.m_BlockOutline.Gradient.Enabled Then
                        ' GetBlockOutline builds a new pen on every call, and the Using disposes
                        ' it after this one path. Nothing is drawn when it returns Nothing.
                        Using GradientPen As Pen = Me.GetBlockOutline(Path, dx, dy, zoom)
                            If GradientPen IsNot Nothing Then g.DrawPath(GradientPen, Path)
                        End Using
                    Else
                        ' Draw Outline with Solid Color/Width
                        g.DrawPath(Pen, Path)
                    End If

                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' The GdiGraphics copy of the outline logic above, with the same selection and gradient rules.
    ''' </summary>
    Private Sub DrawBlockOutline(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Using Pen As New Pen(Me.m_BlockPenColor, Me.ScaledPenBlockWidth(zoom))

            'Setup DashStyle and DashCap properties
            Pen.DashStyle = Me.m_BlockDashStyle
            Pen.DashCap = Me.m_BlockDashCap

            ' Draw a thicker red outline for selected nodes
            If Me.Selected Then
                Pen.Color = Color.Red
                Pen.Color = FromArgb(Pen.Color, 120)
                Pen.Width = Pen.Width + 1.0F
            End If

            If Me.Selected Then
                g.DrawPath(Pen, Path)
            Else

                ' Create Pen based on Outline Settings
                If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Enabled Then

                    ' Draw Outline with Gradient
                    If Me.m_BlockOutline.Gradient IsNot Nothing AndAlso Me.m_BlockOutline.Gradient.Enabled Then
                        Using GradientPen As Pen = Me.GetBlockOutline(Path, dx, dy, zoom)
                            If GradientPen IsNot Nothing Then g.DrawPath(GradientPen, Path)
                        End Using
                    Else
                        ' Draw Outline with Solid Color/Width
                        g.DrawPath(Pen, Path)
                    End If

                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' The SvgGraphics copy of the outline logic, with the same selection and gradient rules.
    ''' </summary>
    Private Sub DrawBlockOutline(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Using Pen As New Pen(Me.m_BlockPenColor, Me.ScaledPenBlockWidth(zoom))

            'Setup DashStyle and DashCap properties
            Pen.DashStyle = Me.m_BlockDashStyle
            Pen.DashCap = Me.m_BlockDashCap

            ' Draw a thicker red outline for selected nodes
            If Me.Selected Then
                Pen.Color = Color.Red
                Pen.Color = FromArgb(Pen.Color, 120)
                Pen.Width = Pen.Width + 1.0F
            End If

            If Me.Selected Then
                g.DrawPath(Pen, Path)
            Else

                ' Create Pen based on Outline Settings
                If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Enabled Then

                    ' Draw Outline with Gradient
                    If Me.m_BlockOutline.Gradient IsNot Nothing AndAlso Me.m_BlockOutline.Gradient.Enabled Then
                        Using GradientPen As Pen = Me.GetBlockOutline(Path, dx, dy, zoom)
                            If GradientPen IsNot Nothing Then g.DrawPath(GradientPen, Path)
                        End Using
                    Else
                        ' Draw Outline with Solid Color/Width
                        g.DrawPath(Pen, Path)
                    End If

                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Builds a gradient pen for block outlines from the outline's Gradient, or returns Nothing
    ''' when that gradient is missing or disabled. The caller owns the returned pen and disposes it.
    ''' </summary>
    Private Function GetBlockOutline(ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single) As Pen

        ' Create Pen based on Outline Settings
        If Me.m_BlockOutline IsNot Nothing AndAlso Me.m_BlockOutline.Gradient IsNot Nothing AndAlso Me.m_BlockOutline.Gradient.Enabled Then

            ' Get Length and Height of the Gradient
            Dim l As Single, h As Single

            ' Set Length of the Gradient 
            If Me.m_BlockOutline.Gradient.Length > 0 Then
                ' A positive Length gives a square gradient box of that size, independent of zoom;
                ' Length 40 gives a 40 by 40 rectangle.
                l = Me.m_BlockOutline.Gradient.Length : h = Me.m_BlockOutline.Gradient.Length
            Else
                ' Otherwise the box spans the whole bar plus GetDimX and GetDimY on each side,
                ' scaled by zoom. A 150 by 50 bar with both values at 5 gives 320 by 120 at zoom
                ' 2.
                l = (Me.X1 - Me.X + 2 * Me.GetDimX) * zoom : h = (Me.Y1 - Me.Y + 2 * Me.GetDimY) * zoom
            End If

            ' The Linear and Path brush types take the optional blend settings; any other brush
            ' type gets a plain linear gradient.
            Select Case Me.m_BlockOutline.Gradient.BrushType

                Case Gradient.BrushTypes.Linear

                    ' The gradient box starts GetDimX and GetDimY above and to the left of the
                    ' bar's corner, offset and zoomed like the bar. The final True lets the angle
                    ' scale with the box.
                    Using brush As New LinearGradientBrush(New RectangleF((Me.X - Me.GetDimX + dx) * zoom, (Me.Y - Me.GetDimY + dy) * zoom, l, h), _
                                                           FromArgb(), _
                                                           FromArgb(Me.m_BlockOutline.Gradient.EndColor, Me.m_BlockOutline.Gradient.EndAlpha), _
                                                           Me.m_BlockOutline.Gradient.Angle, True)

                        ' The triangular blend peaks at EndColorPosition, a fraction from 0 to 1,
                        ' where it reaches 95 percent of the end color.
                        brush.SetBlendTriangularShape(Me.m_BlockOutline.Gradient.EndColorPosition, 0.95)

                        ' Blend, ColorBlend, the custom colors and the wrap mode are applied in
                        ' that order, and each one replaces earlier settings where they overlap.
                        ' An exception from any of them skips the rest but keeps the brush.
                        Try

                            If Not Me.m_BlockOutline.Gradient.Blend.IsEmpty Then
                                Dim gBlend As New Blend
                                gBlend.Factors = Me.m_BlockOutline.Gradient.Blend.Factors
                                gBlend.Positions = Me.m_BlockOutline.Gradient.Blend.Positions
                                brush.Blend = gBlend
                            End If

                            If Not Me.m_BlockOutline.Gradient.ColorBlend.IsEmpty Then
                                Dim gColorBlend As New ColorBlend
                                gColorBlend.Positions = Me.m_BlockOutline.Gradient.ColorBlend.Positions
                                gColorBlend.Colors = Me.m_BlockOutline.Gradient.ColorBlend.Colors
                                brush.InterpolationColors = gColorBlend
                            End If

                            If Me.m_BlockOutline.Gradient.Colors IsNot Nothing Then
                                If Me.m_BlockOutline.Gradient.Colors.Count > 0 Then brush.LinearColors = Me.m_BlockOutline.Gradient.Colors
                            End If

                            brush.WrapMode = Me.m_BlockOutline.Gradient.WrapMode

                        Catch ex As Exception
                        End Try

                        ' The pen is built from the brush and the scaled width, and the brush
                        ' itself is disposed when the Using ends.
                        Return New Pen(brush, Me.ScaledPenBlockWidth(zoom))

                    End Using

                Case Gradient.BrushTypes.Path

                    ' Path gradients follow the block's own path: the center color goes at the
                    ' path's center and the surround colors at its edge.
                    Using brush As New PathGradientBrush(Path)

                        brush.SetBlendTriangularShape(Me.m_BlockOutline.Gradient.EndColorPosition, 0.95)

                        brush.CenterColor = Me.m_BlockOutline.Gradient.CenterColor

                        Try

                            If Not Me.m_BlockOutline.Gradient.Blend.IsEmpty Then
                                Dim gBlend As New Blend
                                gBlend.Factors = Me.m_BlockOutline.Gradient.Blend.Factors
                                gBlend.Positions = Me.m_BlockOutline.Gradient.Blend.Positions
                                brush.Blend = gBlend
                            End If

                            If Not Me.m_BlockOutline.Gradient.ColorBlend.IsEmpty Then
                                Dim gColorBlend As New ColorBlend
                                gColorBlend.Positions = Me.m_BlockOutline.Gradient.ColorBlend.Positions
                                gColorBlend.Colors = Me.m_BlockOutline.Gradient.ColorBlend.Colors
                                brush.InterpolationColors = gColorBlend
                            End If

                            If Me.m_BlockOutline.Gradient.Colors IsNot Nothing Then
                                ' The Colors list becomes SurroundColors here, whereas the linear
                                ' case uses it as LinearColors.
                                If Me.m_BlockOutline.Gradient.Colors.Count > 0 Then brush.SurroundColors = Me.m_BlockOutline.Gradient.Colors
                            End If

                            brush.WrapMode = Me.m_BlockOutline.Gradient.WrapMode

                        Catch ex As Exception
                        End Try

                        Return New Pen(brush, Me.ScaledPenBlockWidth(zoom))

                    End Using

                ' The fallback for other brush types: a linear gradient with only the triangular
                ' blend and the wrap mode.
                Case Else

                    Using brush As New LinearGradientBrush(New RectangleF((Me.X - Me.GetDimX + dx) * zoom, (Me.Y - Me.GetDimY + dy) * zoom, l, h), _
                                                           FromArgb(), _
                                                           FromArgb(Me.m_BlockOutline.Gradient.EndColor, Me.m_BlockOutline.Gradient.EndAlpha), _
                                                           Me.m_BlockOutline.Gradient.Angle, True)

                        brush.SetBlendTriangularShape(Me.m_BlockOutline.Gradient.EndColorPosition, 0.95)

                        brush.WrapMode = Me.m_BlockOutline.Gradient.WrapMode

                        Return New Pen(brush, Me.ScaledPenBlockWidth(zoom))

                    End Using


            End Select

        Else
            ' DrawBlockOutline calls this only when the gradient is enabled, so this branch is
            ' reached there only as an edge case.
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns a new brush for one block, owned by the caller. It returns Nothing when the block is
    ''' unfilled or the gradient type is unknown, a gradient brush when the block gradient is
    ''' enabled, and a solid brush otherwise.
    ''' </summary>
    Private Function GetBlockFill(ByVal Path As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single) As Brush

        If Not Me.m_BlockFilled Then Return Nothing

        ' A Nothing gradient is replaced with a new Gradient and stored, so the Enabled check
        ' below never sees Nothing.
        If Me.m_BlockGradient Is Nothing Then Me.m_BlockGradient = New Gradient

        If Me.m_BlockGradient IsNot Nothing AndAlso Me.m_BlockGradient.Enabled Then

            ' Get Length and Height of the Gradient
            Dim l As Single, h As Single

            ' Set Length of the Gradient 
            If Me.m_BlockGradient.Length > 0 Then
                l = Me.m_BlockGradient.Length : h = Me.m_BlockGradient.Length
            Else
                ' Sized the same way as the outline gradient box: the bar plus GetDimX and GetDimY
                ' on each side, times zoom.
                l = (Me.X1 - Me.X + 2 * Me.GetDimX) * zoom : h = (Me.Y1 - Me.Y + 2 * Me.GetDimY) * zoom
            End If

            Select Case Me.m_BlockGradient.BrushType

                Case Gradient.BrushTypes.Linear

                    ' Runs from BlockColor at BlockAlpha to the gradient's EndColor at EndAlpha,
                    ' so a BlockAlpha of 128 gives a half-transparent start.
                    Dim brush As New LinearGradientBrush(New RectangleF((Me.X - Me.GetDimX + dx) * zoom, (Me.Y - Me.GetDimY + dy) * zoom, l, h), _
                                                         FromArgb(Me.m_BlockColor, Me.m_BlockAlpha), _
                                                         FromArgb(Me.m_BlockGradient.EndColor, Me.m_BlockGradient.EndAlpha), _
                                                         Me.m_BlockGradient.Angle, True)

                    brush.SetBlendTriangularShape(Me.m_BlockGradient.EndColorPosition, 0.95)

                    ' The same optional blend sequence as in GetBlockOutline. A failure inside it
                    ' leaves the brush with only its triangular blend.
                    Try

                        If Not Me.m_BlockGradient.Blend.IsEmpty Then
                            Dim gBlend As New Blend
                            gBlend.Factors = Me.m_BlockGradient.Blend.Factors
                            gBlend.Positions = Me.m_BlockGradient.Blend.Positions
                            brush.Blend = gBlend
                        End If

                        If Not Me.m_BlockGradient.ColorBlend.IsEmpty Then
                            Dim gColorBlend As New ColorBlend
                            gColorBlend.Positions = Me.m_BlockGradient.ColorBlend.Positions
                            gColorBlend.Colors = Me.m_BlockGradient.ColorBlend.Colors
                            brush.InterpolationColors = gColorBlend
                        End If

                        If Me.m_BlockGradient.Colors IsNot Nothing Then
                            If Me.m_BlockGradient.Colors.Count > 0 Then brush.LinearColors = Me.m_BlockGradient.Colors
                        End If

                        brush.WrapMode = Me.m_BlockGradient.WrapMode

                    Catch ex As Exception
                    End Try

                    ' Not wrapped in a Using because the caller disposes the returned brush.
                    Return brush

                Case Gradient.BrushTypes.Path

                    ' A PathGradientBrush over the block's path. BlockColor is not used here;
                    ' CenterColor and the surround colors set the colors.
                    Dim brush As New PathGradientBrush(Path)

                    brush.SetBlendTriangularShape(Me.m_BlockGradient.EndColorPosition, 0.95)

                    brush.CenterColor = Me.m_BlockGradient.CenterColor

                    Try

                        If Not Me.m_BlockGradient.Blend.IsEmpty Then
                            Dim gBlend As New Blend
                            gBlend.Factors = Me.m_BlockGradient.Blend.Factors
                            gBlend.Positions = Me.m_BlockGradient.Blend.Positions
                            brush.Blend = gBlend
                        End If

                        If Not Me.m_BlockGradient.ColorBlend.IsEmpty Then
                            Dim gColorBlend As New ColorBlend
                            gColorBlend.Positions = Me.m_BlockGradient.ColorBlend.Positions
                            gColorBlend.Colors = Me.m_BlockGradient.ColorBlend.Colors
                            brush.InterpolationColors = gColorBlend
                        End If

                        If Me.m_BlockGradient.Colors IsNot Nothing Then
                            If Me.m_BlockGradient.Colors.Count > 0 Then brush.SurroundColors = Me.m_BlockGradient.Colors
                        End If

                        brush.WrapMode = Me.m_BlockGradient.WrapMode

                    Catch ex As Exception
                    End Try

                    Return brush

                Case Else

                    ' Unknown brush types return Nothing, which the draw code treats as no fill.
                    Return Nothing

            End Select

        Else

            ' With the gradient disabled the fill is a flat BlockColor at BlockAlpha; the defaults
            ' give solid green.
            Return New SolidBrush(FromArgb(Me.m_BlockColor, Me.m_BlockAlpha))

        End If

    End Function

    ''' <summary>
    ''' The block pen width at a given zoom, used for both the solid and the gradient outline pens.
    ''' </summary>
    Public Function ScaledPenBlockWidth(ByVal zoom As Single) As Single

        ' Zoom below 0.1 is raised to 0.1, so a pen width of 2 never falls below 0.2, while zoom 2
        ' gives 4.
        If zoom < 0.1F Then zoom = 0.1F

        Return Me.m_BlockPenWidth * zoom

    End Function

    ''' <summary>
    ''' Returns the ShapeType text "Block Bar", so the bar shows as its type name wherever it is
    ''' converted to a string.
    ''' </summary>
    Public Overrides Function ToString() As String

        Return Me.ShapeType

    End Function

#End Region

#Region " Public Enumerations "

    ''' <summary>
    ''' Stored in m_BlockStyle. DrawBlocks tests only for Continuous.
    ''' </summary>
    Public Enum BlockStyles
        Continuous = 0
        ''' <summary>
        ''' Blocks, like any value other than Continuous, draws the discrete row of blocks.
        ''' </summary>
        Blocks = 1
    End Enum

#End Region

End Class
