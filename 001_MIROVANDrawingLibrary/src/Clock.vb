' Models an analog clock shape whose look is held as plain settings plus lists of hands, ticks and
' numeral symbols, and renders it through a temporary ClockCtl. Initialize builds the parts
' through CreateClock and stores the current time as text in Value. Each list-building method runs
' only once per instance, guarded by its own flag. At draw time SetClock copies every setting and
' part onto the control, pairing list entries by position; the control is rasterized at FrameSize
' and stretched into a bitmap of the shape's size. That bitmap is rotated or flipped, optionally
' keyed transparent, clipped to an ellipse when Clipped is set, and drawn at the zoomed bounds,
' with the outline drawn before or after depending on its Behind flag.
Imports SvgNet, SvgNet.SvgGdi
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Windows.Forms.PictureBox
Imports System.IO

<Serializable()> Public Class Clock
    Inherits ClippedImage

    ''' <summary>
    ''' Each flag is set once its list has been filled; while set, the matching Create method leaves
    ''' the list alone, so calling CreateClock again rebuilds the hands and centre but keeps the
    ''' existing symbols and ticks.
    ''' </summary>
    Private m_SymbolsInitalized As Boolean
    Private m_BigTicksInitalized As Boolean
    Private m_SmallTicksInitalized As Boolean

    ''' <summary>
    ''' Handed to every hand, the centre point, each tick and each symbol when CreateClock builds
    ''' them.
    ''' </summary>
    Private m_Radius As Single

    ''' <summary>
    ''' A new clock gets a 150 by 150 size before its parts are built; in both constructors
    ''' endMoveRedim is called only after Initialize.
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
    ''' <summary>
    ''' Turns the border off, whites the background, builds the parts and stores the current time as
    ''' text, so the clock shows its creation time until Value is changed.
    ''' </summary>
    Public Sub Initialize()

        Me.Border.Enabled = False
        Me.BackColor = Color.White
        CreateClock()
        Me.Value = Now.ToString
    End Sub

    ''' <summary>
    ''' The three hands and the centre point are replaced on every call, while the tick and symbol
    ''' lists are built only on the first. The last Hand arguments, 30 and 6, equal the degree steps
    ''' used below for the big and small ticks.
    ''' </summary>
    Public Sub CreateClock()
        m_HourHand = New Hand("HourHand", m_Radius, 0.65, 5, 0.2, 30)
        m_MinuteHand = New Hand("MinuteHand", m_Radius, 0.8, 5, 0.2, 6)
        m_SecondHand = New Hand("SecondHand", m_Radius, 0.9, 1, 0.2, 6)
        m_CenterPoint = New Center(m_Radius, 0.03F)
        CreateSmallTicks()
        CreateBigTicks()
        CreateSymbols()
    End Sub

    Public Sub CreateSymbols()
        If m_SymbolsInitalized = False Then
            m_Symbol.Clear()
            For i As Integer = 0 To 11
                ' Index 0 starts at 90 and each index steps back 30 degrees, with one wrap by 360
                ' enough since the lowest raw value is -240: i = 3 gives 0, i = 6 gives -90 + 360
                ' = 270, i = 11 gives -240 + 360 = 120.
                Dim StartAngle As Integer = 90 - (i * 30)
                If StartAngle < 0 Then StartAngle += 360
                m_Symbol.Add(New Symbol("Symbol" & i, m_Radius, 0.82, StartAngle, i, New System.Drawing.Point(1, 1)))
            Next
            m_SymbolsInitalized = True
        End If
    End Sub
    ''' <summary>
    ''' Twelve black markers at the same angles as the symbols, so big tick i and symbol i share a
    ''' direction.
    ''' </summary>
    Public Sub CreateBigTicks()
        If m_BigTicksInitalized = False Then
            m_BigTick.Clear()
            For i As Integer = 0 To 11
                Dim StartAngle As Integer = 90 - (i * 30)
                If StartAngle < 0 Then StartAngle += 360
                Dim Tick As Marker = New Marker("BigTick" & i, m_Radius, 1, StartAngle, Color.Black, 1, 0.06)
                m_BigTick.Add(Tick)
            Next
            m_BigTicksInitalized = True
        End If
    End Sub
    Public Sub CreateSmallTicks()
        If m_SmallTicksInitalized = False Then
            m_SmallTick.Clear()
            Dim CirclePos As Integer
            For i As Integer = 0 To 59
                ' Steps 6 degrees per tick from 90, wrapping once: i = 15 gives 0, i = 16 gives -6
                ' + 360 = 354, i = 59 gives -264 + 360 = 96. Every fifth small tick lands on a big
                ' tick's angle, for example i = 5 and big tick 1 both at 60.
                CirclePos = 90 - (i * 6)
                If CirclePos < 0 Then CirclePos += 360
                m_SmallTick.Add(New Marker("SmallTick" & i, m_Radius, 1, CirclePos, Color.Black, 1, 0.03, True))
            Next
            m_SmallTicksInitalized = True
        End If
    End Sub


#Region "Clock Properties"

#Region " Clock Time "
    ''' <summary>
    ''' Kept as text so any string can be stored; only SetClock interprets it, and an empty or
    ''' non-date string leaves the control's own time in place.
    ''' </summary>
    Dim m_Value As String
    <Description("The Time Value of the Clock."), Category("Clock"), DisplayName("Time"), Editor(GetType(FieldSelector), GetType(UITypeEditor))> Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal Value As String)
            m_Value = Value
            OnChanged()
        End Set
    End Property
#End Region

#Region " Clock FrameSize "
    ''' <summary>
    ''' Side length given to the ClockCtl before it is drawn to a bitmap; that bitmap is then
    ''' stretched to the shape's Width and Height, so FrameSize sets rendering detail rather than
    ''' on-screen size. Example: FrameSize 200 on a 150 by 150 shape renders 200 by 200 and scales
    ''' it down to 150 by 150.
    ''' </summary>
    Dim m_FrameSize As Integer = 200
    <DisplayName("Frame Size"), Category("Appearance"), Description("The Frame Size of the Clock.")> Public Property FrameSize() As Integer
        Get
            Return m_FrameSize
        End Get
        Set(ByVal Value As Integer)
            m_FrameSize = Value
            OnChanged()
        End Set
    End Property
#End Region

#Region " Clock Ticks "
    ''' <summary>
    ''' The BigTicks, SmallTicks and Symbols flags only switch the control's display of those parts;
    ''' SetClock copies the lists whether or not they are shown.
    ''' </summary>
    Dim m_BigTicks As Boolean = True
    <Description("Shows the Big Ticks on the Clock."), Category("Clock"), DisplayName("Big Ticks")> Public Property BigTicks() As Boolean
        Get
            Return m_BigTicks
        End Get
        Set(ByVal value As Boolean)
            m_BigTicks = value
            Me.OnChanged()
        End Set
    End Property

    Dim m_SmallTicks As Boolean = True
    <Description("Shows the Small Ticks on the Clock."), Category("Clock"), DisplayName("Small Ticks")> Public Property SmallTicks() As Boolean
        Get
            Return m_SmallTicks
        End Get
        Set(ByVal value As Boolean)
            m_SmallTicks = value
            Me.OnChanged()
        End Set
    End Property
#End Region

#Region " Clock Symbols "
    Dim m_Symbols As Boolean = True
    <Description("Shows the Number Symbols on the Clock."), Category("Clock"), DisplayName("Symbols")> Public Property Symbols() As Boolean
        Get
            Return m_Symbols
        End Get
        Set(ByVal value As Boolean)
            m_Symbols = value
            Me.OnChanged()
        End Set
    End Property
#End Region

#Region " Clock Hour Hand "
    ''' <summary>
    ''' The hands and centre are replaced whenever CreateClock runs, and are exposed read-only with
    ''' Content serialization, so the designer edits their contents instead of swapping the objects.
    ''' </summary>
    Private WithEvents m_HourHand As Hand

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DisplayName("Hour Hand"), Category("Clock"), Description("Represents clock's hour-hand object.")> Public ReadOnly Property HourHand() As Hand
        Get
            Return m_HourHand
        End Get
    End Property
#End Region

#Region " Clock Minute Hand "
    Private WithEvents m_MinuteHand As Hand

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DisplayName("Minute Hand"), Category("Clock"), Description("Represents clock's minute-hand object.")> Public ReadOnly Property MinuteHand() As Hand
        Get
            Return m_MinuteHand
        End Get
    End Property
#End Region

#Region " Clock Second Hand "
    Private WithEvents m_SecondHand As Hand

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DisplayName("Second Hand"), Category("Clock"), Description("Represents clock's second-hand object.")> Public ReadOnly Property SecondHand() As Hand
        Get
            Return m_SecondHand
        End Get
    End Property
#End Region

#Region " Clock Center Point "
    Private WithEvents m_CenterPoint As Center

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DisplayName("Center Point"), Category("Clock"), Description("Represents clock's center-point object.")> Public ReadOnly Property CenterPoint() As Center
        Get
            Return m_CenterPoint
        End Get
    End Property
#End Region

#Region " Clock Symbols "
    Dim m_Symbol As List(Of Symbol) = New List(Of Symbol)
    <TypeConverter(GetType(ElementArrayConverter)), NoAdd(True), Title("Clock Symbols"), Description("Represents an array of Clock's Symbols."), Category("Elements"), Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> Public Property Symbol() As List(Of Symbol)
        Get
            Return m_Symbol
        End Get
        Set(ByVal value As List(Of Symbol))
            If value Is Nothing Then Throw New ArgumentNullException("Symbols")
            ' Accepts exactly 12 entries, the number CreateSymbols builds; SetClock pairs each
            ' entry with the control's symbol at the same index.
            If value.Count <> 12 Then Throw New ArgumentOutOfRangeException("Symbols", value, "The clock must have 12 symbols!")
            m_Symbol = value
            Me.OnChanged()
        End Set
    End Property
#End Region

#Region " Clock BigTicks "
    Dim m_BigTick As List(Of Marker) = New List(Of Marker)
    <TypeConverter(GetType(ElementArrayConverter)), NoAdd(True), Title("Clock Big Ticks"), Description("Represents an array of the Clock's Big Ticks."), Category("Elements"), DisplayName("Big Tick"), Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> Public Property BigTick() As List(Of Marker)
        Get
            Return m_BigTick
        End Get
        Set(ByVal value As List(Of Marker))
            If value Is Nothing Then Throw New ArgumentNullException("BigTick")
            ' Same rule as Symbol: exactly 12, matching the markers CreateBigTicks builds.
            If value.Count <> 12 Then Throw New ArgumentOutOfRangeException("BigTick", value, "The Clock must have 12 Big Ticks!")
            m_BigTick = value
            Me.OnChanged()
        End Set
    End Property
#End Region

#Region " Clock SmallTicks "
    Dim m_SmallTick As List(Of Marker) = New List(Of Marker)
    <TypeConverter(GetType(ElementArrayConverter)), NoAdd(True), Title("Clock Small Ticks"), Description("Represents an array of the Clock's Small Ticks."), Category("Elements"), DisplayName("Small Tick"), Editor(GetType(ScreenCollectionEditor), GetType(UITypeEditor))> Public Property SmallTick() As List(Of Marker)
        Get
            Return m_SmallTick
        End Get
        Set(ByVal value As List(Of Marker))
            If value Is Nothing Then Throw New ArgumentNullException("SmallTick")
            ' Exactly 60, one per small tick that CreateSmallTicks places at 6 degree steps.
            If value.Count <> 60 Then Throw New ArgumentOutOfRangeException("SmallTick", value, "The Clock must have 60 Small Ticks!")
            m_SmallTick = value
            Me.OnChanged()
        End Set
    End Property
#End Region

#Region " Clock Frame "
    Private m_Frame As Boolean = False
    <Bindable(True), Description("Show Clock's Frame"), Category("Appearance")> Public Property Frame() As Boolean
        Get
            Return m_Frame
        End Get
        Set(ByVal Value As Boolean)
            ' The frame setters raise OnChanged only on an actual change, unlike the other setters
            ' in this class, which notify on every assignment.
            If m_Frame <> Value Then
                m_Frame = Value
                Me.OnChanged()
            End If
        End Set
    End Property

    Private m_FrameWidth As Single = 1.0!
    <TypeConverter(GetType(PenWidthList)), Bindable(True), Description("The Clock's frame Width."), DisplayName("Frame Width"), Category("Appearance")> Public Property FrameWidth() As Single
        Get
            Return m_FrameWidth
        End Get
        Set(ByVal value As Single)
            If m_FrameWidth <> value Then
                m_FrameWidth = value
                Me.OnChanged()
            End If
        End Set
    End Property

    Private m_FrameColor As Color = Color.Black
    <Bindable(True), Description("The Clock's frame color."), DisplayName("Frame Color"), Category("Appearance")> Public Property FrameColor() As Color
        Get
            Return m_FrameColor
        End Get
        Set(ByVal value As Color)
            If m_FrameColor <> value Then
                m_FrameColor = value
                Me.OnChanged()
            End If
        End Set
    End Property
#End Region

#Region " Clock Type "
    <DisplayName("Type"), Description("The Type of Shape."), Category("Shape")> Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Clock"
        End Get
    End Property
#End Region

#End Region 'Clock Properties

    ''' <summary>
    ''' Clones through a serialize and deserialize round trip, then passes source and clone to the
    ''' Copy overload that takes both; Select narrows the Shape result back to Clock.
    ''' </summary>
    Public Overrides Function Copy() As Shape
        Dim C As Clock = Shape.Deserialize(Me.Serialize)
        Copy(Me, C)
        Return C
    End Function

    ''' <summary>
    ''' Selecting the shape stores a full copy in Undo, so Undo holds the state as it was at
    ''' selection.
    ''' </summary>
    Public Overrides Sub [Select]()
        Undo = CType(Copy(), Clock)
    End Sub

    ''' <summary>
    ''' Pushes this shape's settings onto a ClockCtl in a fixed order: time first, then frame, size,
    ''' background, ticks, symbols and hands, and last ResizeClock and Invalidate so the control
    ''' lays out with its final size and parts. Running is switched off so the control shows the
    ''' time set here.
    ''' </summary>
    Public Sub SetClock(ByVal Clock As ClockCtl)

        ' The time is applied only when Value is non-empty and IsDate accepts it; UpdateTime
        ' follows the colon inside the same single-line If, so it too runs only in that case.
        If Not String.IsNullOrEmpty(m_Value) AndAlso IsDate(m_Value) Then Clock.Value = CDate(m_Value) : Clock.UpdateTime()
        With Clock
            ' Frame on maps to the 3D border style, off to the normal one.
            .BorderStyle = CType(If(m_Frame, ClockBorderStyles.Style3D, ClockBorderStyles.StyleNormal), ClockBorderStyles)
            .FrameColor = m_FrameColor
            .FrameWidth = m_FrameWidth
            .Running = False
            ' The control is made FrameSize square whatever the shape's own proportions; Draw
            ' stretches the result afterward.
            .Width = m_FrameSize
            .Height = m_FrameSize
            .BackColor = BackColor
            ' The shape's image and its layout become the control's background, so they appear
            ' behind the dial.
            .BackgroundImage = Image
            .BackgroundImageLayout = Layout
            .SmallTicks = SmallTicks
            ' Each marker is paired with the control's marker at the same index, found with
            ' IndexOf, which gives the first position holding that object.
            For Each Tck As Marker In m_SmallTick
                CopyProperties(Tck, .SmallMarkers(m_SmallTick.IndexOf(Tck)))
            Next
            .BigTicks = BigTicks
            For Each Tck As Marker In m_BigTick
                CopyProperties(Tck, .BigMarkers(m_BigTick.IndexOf(Tck)))
            Next
            .SymbolsVisible = Symbols

            For Each Symb As Symbol In m_Symbol
                CopyProperties(Symb, .Symbols(m_Symbol.IndexOf(Symb)))
            Next

            CopyProperties(m_HourHand, .HourHand)
            CopyProperties(m_MinuteHand, .MinuteHand)
            CopyProperties(m_SecondHand, .SecondHand)
            CopyProperties(m_CenterPoint, .CenterPoint)

            .ResizeClock()
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Returns the point at distance radius from startPoint along angle, in radians
    ''' counter-clockwise from the positive X axis; Y is subtracted because screen Y grows downward.
    ''' Example: start (100,100), radius 50, angle 0 gives (150,100), and angle pi/2 gives (100,50),
    ''' straight up.
    ''' </summary>
    Public Shared Function GetPoint(ByVal startPoint As PointF, ByVal angle As Double, ByVal radius As Single) As PointF
        Dim endX As Single, endY As Single
        endY = CSng(startPoint.Y - Math.Sin(angle) * radius)
        endX = CSng(startPoint.X + Math.Cos(angle) * radius)
        Return New PointF(endX, endY)
    End Function

    ''' <summary>
    ''' Width and Height size the bitmap at zoom 1, so zoom only scales the final DrawImage: a 150
    ''' by 150 clock at zoom 2 becomes a 150 by 150 bitmap drawn at 300 by 300.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Try
            Dim r As Rectangle = New Rectangle(CInt((X + dx) * zoom), CInt((Y + dy) * zoom), CInt((X1 - X) * zoom), CInt((Y1 - Y) * zoom))
            Dim Wid As Integer = Width
            Dim Hei As Integer = Height

            ' An outline marked Behind is drawn first and outside the saved state, so the ellipse
            ' clip set below never cuts it.
            If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
            ' Save, with the Restore in Finally, keeps the transform and clip set below from
            ' staying on g for later drawing, even if a step throws.
            Dim state As GraphicsState = g.Save()
            Try
            ' When HasSize is false only the outline, if any, is drawn.
            If HasSize Then
                ' The control, bitmaps and PictureBox are created on every draw and disposed by
                ' their Using blocks; nothing is kept between draws.
                Using ctl As New ClockCtl

                    Using clockBitmap As New Bitmap(Wid, Hei)

                        ctl.CreateClock()
                        SetClock(ctl)

                        Using P As New PictureBox
                            ' ctl.Width and ctl.Height are read after SetClock has set them from
                            ' FrameSize, so this bitmap is FrameSize square.
                            Using Bit As New Bitmap(ctl.Width, ctl.Height)
                                ' The control is drawn at its own size, then that image becomes
                                ' the stretched background of a PictureBox sized to the shape,
                                ' whose DrawToBitmap yields the scaled clockBitmap.
                                ctl.DrawToBitmap(Bit, New Rectangle(0, 0, ctl.Width, ctl.Height))
                                With P
                                    .Width = Wid
                                    .Height = Hei
                                    .BackColor = BackColor

                                    .BackgroundImage = Bit
                                    .BackgroundImageLayout = ImageLayout.Stretch
                                    .DrawToBitmap(clockBitmap, New Rectangle(0, 0, Wid, Hei))
                                End With
                                ' The rotation or flip applies to the finished bitmap; a 90 or 270
                                ' degree value swaps its width and height, and DrawImage then
                                ' stretches it back into the shape's bounds.
                                If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then clockBitmap.RotateFlip(RotateFlip)
                                Using mx As Drawing2D.Matrix = AddTr(dx, dy, zoom)
                                    ' When AddTr returns Nothing, g keeps its current transform.
                                    If mx IsNot Nothing Then g.Transform = mx
                                End Using
                                ' Every pixel sharing the top-left pixel's colour becomes
                                ' transparent, so the background around the dial drops out when it
                                ' matches that corner.
                                If Transparent Then clockBitmap.MakeTransparent(clockBitmap.GetPixel(0, 0))

                                If Clipped Then
                                    Using path As New Drawing2D.GraphicsPath
                                        ' The clip ellipse is the shape's bounds grown by 2 units
                                        ' on each side before zooming, and it replaces any earlier
                                        ' clip. Example: X=10, Y=20, X1=160, Y1=170, dx=dy=0, zoom
                                        ' 1 gives an ellipse at (8,18) sized 154 by 154.
                                        path.AddEllipse(CSng(X + dx - 2) * zoom, CSng(Y + dy - 2) * zoom, CSng(X1 - X + 4) * zoom, CSng(Y1 - Y + 4) * zoom)
                                        g.SetClip(path, CombineMode.Replace)
                                    End Using
                                End If
                                g.DrawImage(clockBitmap, CSng((X + dx)) * zoom, CSng((Y + dy)) * zoom, CSng((X1 - X)) * zoom, CSng((Y1 - Y)) * zoom)
                            End Using
                        End Using
                    End Using
                End Using
            End If
            Finally
                g.Restore(state)
            End Try
            ' An outline not marked Behind is drawn after Restore, so it sits on top of the clock
            ' and outside the ellipse clip.
            If m_Outline IsNot Nothing AndAlso m_Outline.Behind = False Then
                DrawOutline(g, dx, dy, zoom)
            End If
        Catch ex As Exception
            ' Any failure is written to the trace and swallowed, so the caller goes on with its
            ' other drawing.
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the Graphics overload's steps for SvgNet's GdiGraphics target; the three Draw
    ''' overloads hold the same rendering steps, so a rendering change has to be made in each.
    ''' </summary>
    Public Overloads Overrides Sub Draw(ByVal g As GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        Try

            Dim r As Drawing.RectangleF = New Drawing.RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)

            Dim W As Integer = Width
            Dim H As Integer = Height

            If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
            Dim state As GraphicsState = g.Save()
            Try
            If HasSize Then

                Using ctl As New ClockCtl

                    Using clockBitmap As New Bitmap(W, H)

                        ctl.CreateClock()
                        SetClock(ctl)

                        Using P As New PictureBox
                            Using B As New Bitmap(ctl.Width, ctl.Height)
                                ctl.DrawToBitmap(B, New Rectangle(0, 0, ctl.Width, ctl.Height))
                                With P
                                    .Width = W
                                    .Height = H
                                    .BackColor = BackColor

                                    .BackgroundImage = B
                                    .BackgroundImageLayout = ImageLayout.Stretch
                                    .DrawToBitmap(clockBitmap, New Rectangle(0, 0, W, H))
                                End With
                                If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then clockBitmap.RotateFlip(RotateFlip)
                                Using mx As Drawing2D.Matrix = AddTr(dx, dy, zoom)
                                    If mx IsNot Nothing Then g.Transform = mx
                                End Using
                                If Transparent Then clockBitmap.MakeTransparent(clockBitmap.GetPixel(0, 0))

                                If Clipped Then
                                    Using path As New Drawing2D.GraphicsPath
                                        path.AddEllipse(CSng(X + dx - 2) * zoom, CSng(Y + dy - 2) * zoom, CSng(X1 - X + 4) * zoom, CSng(Y1 - Y + 4) * zoom)
                                        g.SetClip(path, CombineMode.Replace)
                                    End Using
                                End If

                                g.DrawImage(clockBitmap, CSng((X + dx)) * zoom, CSng((Y + dy)) * zoom, CSng((X1 - X)) * zoom, CSng((Y1 - Y)) * zoom)
                            End Using
                        End Using
                    End Using
                End Using
            End If
            Finally
                g.Restore(state)
            End Try
            If m_Outline IsNot Nothing AndAlso m_Outline.Behind = False Then
                DrawOutline(g, dx, dy, zoom)
            End If
        Catch ex As Exception
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' Same rendering steps for SvgGraphics, but without Save and Restore around them, so the
    ''' transform and clip set here remain on g after the call, and the empty Catch discards errors
    ''' without tracing them.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Try
            Dim r As RectangleF
            r = New RectangleF((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom)
            Dim W As Integer = Width
            Dim H As Integer = Height
            If m_Outline IsNot Nothing AndAlso m_Outline.Behind Then DrawOutline(g, dx, dy, zoom)
            If HasSize Then

                Using ctl As New ClockCtl

                    Using clockBitmap As New Bitmap(W, H)

                        ctl.CreateClock()
                        SetClock(ctl)

                        Using P As New PictureBox
                            Using B As New Bitmap(ctl.Width, ctl.Height)
                                ctl.DrawToBitmap(B, New Rectangle(0, 0, ctl.Width, ctl.Height))
                                With P
                                    .Width = W
                                    .Height = H
                                    .BackColor = BackColor

                                    .BackgroundImage = B
                                    .BackgroundImageLayout = ImageLayout.Stretch
                                    .DrawToBitmap(clockBitmap, New Rectangle(0, 0, W, H))
                                End With
                                If RotateFlip <> Drawing.RotateFlipType.RotateNoneFlipNone Then clockBitmap.RotateFlip(RotateFlip)
                                Using mx As Drawing2D.Matrix = AddTr(dx, dy, zoom)
                                    If mx IsNot Nothing Then g.Transform = mx
                                End Using
                                If Transparent Then clockBitmap.MakeTransparent(clockBitmap.GetPixel(0, 0))

                                If Clipped Then
                                    Using path As New Drawing2D.GraphicsPath
                                        path.AddEllipse(CSng(X + dx - 2) * zoom, CSng(Y + dy - 2) * zoom, CSng(X1 - X + 4) * zoom, CSng(Y1 - Y + 4) * zoom)
                                        g.SetClip(path, CombineMode.Replace)
                                    End Using
                                End If
                                g.DrawImage(clockBitmap, CSng((X + dx)) * zoom, CSng((Y + dy)) * zoom, CSng((X1 - X)) * zoom, CSng((Y1 - Y)) * zoom)
                            End Using
                        End Using
                    End Using
                End Using
            End If
            If m_Outline IsNot Nothing AndAlso m_Outline.Behind = False Then DrawOutline(g, dx, dy, zoom)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the fixed type name, so lists and property grids show "Clock".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ShapeType
    End Function
End Class
