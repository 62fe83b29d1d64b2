Imports System.ComponentModel, System.ComponentModel.Design, System.Drawing.Drawing2D
Imports System.Drawing.Design, System.Runtime.InteropServices
Imports System.Windows.Forms.Design

''' <summary>
''' Provides a control that displays analog clock.
''' </summary>
<Serializable(), DebuggerDisplay("DateTime = {DateTime}"), Description("Displays analog clock."), ToolboxBitmap(GetType(ClockCtl), "clock.bmp"), DefaultBindingProperty("UtcOffset"), LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), DefaultEvent("TimeChanged"), DefaultProperty("Name")> _
Public Class ClockCtl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Public Events"

    ''' <summary>
    ''' This is a Windows Forms timer, so Tick runs on the UI thread. Its Interval backs
    ''' UpdateFrequency, and its Enabled state follows Running.
    ''' </summary>
    Private WithEvents UpdateTimer As New Timer

    ''' <summary>
    ''' Occurs when the clock's time changed.
    ''' </summary>
    <Description("Occurs when the clock's time changed."), Category("Property Changed")> Public Event TimeChanged As EventHandler
    ''' <summary>
    ''' Occurs when the clock's UTC changed.
    ''' </summary>
    <Description("Occurs when the clock's UTC changed."), Category("Property Changed")> Public Event UtcChanged As EventHandler
    ''' <summary>
    ''' Occurs when the clock's update changed.
    ''' </summary>
    <Category("Property Changed"), Description("Occurs when the clock's update changed.")> Public Event ClockRunningChanged As EventHandler
    ''' <summary>
    ''' Occurs when an element property changed.
    ''' </summary>
    <Description("Occurs when an element property changed."), Category("Elements")> Public Event ElementPropertyChanged As PropertyChangedEventHandler
    ''' <summary>
    ''' Occurs when the clock's frame color changed.
    ''' </summary>
    <Category("Property Changed"), Description("Occurs when the clock's frame color changed.")> Public Event FrameColorChanged As EventHandler
    ''' <summary>
    ''' Occurs when the clock's border style changed.
    ''' </summary>
    <Category("Property Changed"), Description("Occurs when the clock's border style changed.")> Public Event BorderStyleChanged As EventHandler
    ''' <summary>
    ''' Occurs when the clock's update frequency changed.
    ''' </summary>
    <Description("Occurs when the clock's update frequency changed."), Category("Property Changed")> Public Event UpdateFrequencyChanged As EventHandler
    ''' <summary>
    ''' Occurs when the clock's background needs repainting.
    ''' </summary>
    <Category("Appearance"), Description("Occurs when the clock's background needs repainting.")> Public Event BackgroundPaint As PaintEventHandler
    ''' <summary>
    ''' Occurs when a small-marker object needs repainting.
    ''' </summary>
    <Description("Occurs when a small-marker object needs repainting."), Category("Elements")> Public Event SmallMarkerPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when a small-marker objects had been painted.
    ''' </summary>
    <Category("Elements"), Description("Occurs when a small-marker objects had been painted.")> Public Event SmallMarkerPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when all small-marker objects had been painted.
    ''' </summary>
    <Category("Elements"), Description("Occurs when all small-marker objects had been painted.")> Public Event SmallMarkersPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when a big-marker object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when a big-marker object needs repainting.")> Public Event BigMarkerPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when a big-marker objects had been painted.
    ''' </summary>
    <Description("Occurs when a big-marker objects had been painted."), Category("Elements")> Public Event BigMarkerPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when all big-marker objects had been painted.
    ''' </summary>
    <Category("Elements"), Description("Occurs when all big-marker objects had been painted.")> Public Event BigMarkersPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when the clock's frame needs repainting.
    ''' </summary>
    <Description("Occurs when the clock's frame needs repainting."), Category("Appearance")> Public Event FramePainting As PaintEventHandler
    ''' <summary>
    ''' Occurs when the clock's frame had been painted.
    ''' </summary>
    <Description("Occurs when the clock's frame had been painted."), Category("Appearance")> Public Event FramePainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when a symbol object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when a symbol object needs repainting.")> Public Event SymbolPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when a symbol objects had been painted.
    ''' </summary>
    <Description("Occurs when a symbol objects had been painted."), Category("Elements")> Public Event SymbolPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when all symbol objects had been painted.
    ''' </summary>
    <Category("Elements"), Description("Occurs when all symbol objects had been painted.")> Public Event SymbolsPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when a custom symbol painting is required.
    ''' </summary>
    <Description("Occurs when a custom symbol painting is required."), Category("Elements")> Public Event CustomSymbolPainting As PaintEventHandler
    ''' <summary>
    ''' Occurs when the hour-hand object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when the hour-hand object needs repainting.")> Public Event HourHandPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when the hour-hand object had been painted.
    ''' </summary>
    <Description("Occurs when the hour-hand object had been painted."), Category("Elements")> Public Event HourHandPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when the minute-hand object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when the minute-hand object needs repainting.")> Public Event MinuteHandPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when the minute-hand object had been painted.
    ''' </summary>
    <Category("Elements"), Description("Occurs when the minute-hand object had been painted.")> Public Event MinuteHandPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when the second-hand object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when the second-hand object needs repainting.")> Public Event SecondHandPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when the second-hand object had been painted.
    ''' </summary>
    <Description("Occurs when the second-hand object had been painted."), Category("Elements")> Public Event SecondHandPainted As PaintEventHandler
    ''' <summary>
    ''' Occurs when the center-point object needs repainting.
    ''' </summary>
    <Category("Elements"), Description("Occurs when the center-point object needs repainting.")> Public Event CenterPointPainting As EventHandler(Of PaintEventArgs)
    ''' <summary>
    ''' Occurs when the center-point object had been painted.
    ''' </summary>
    <Description("Occurs when the center-point object had been painted."), Category("Elements")> Public Event CenterPointPainted As PaintEventHandler
#End Region
#Region "Private Variables"
    Private _symbolsVisible As Boolean = True
    Private _bigTicks As Boolean = True
    Private _smallTicks As Boolean = True
    Private _borderStyle As ClockBorderStyles
    Private _rectangle As RectangleF
    Private _dateTime As DateTime
    Private _frameColor As Color = Color.Black
    Private _radius As Single
    Private _frameWidth As Single
    Private _utcOffset As TimeSpan
    Private _bigMarkers() As Marker
    Private _smallMarkers() As Marker
    Private _symbols() As Symbol
    ''' <summary>
    ''' Starts False, so the timer stays disabled until Running is set to True.
    ''' </summary>
    Private _running As Boolean
    Private _initialized As Boolean
    Private _loaded As Boolean
    ''' <summary>
    ''' The four element fields start as Nothing and are only filled through their properties.
    ''' </summary>
    Private WithEvents _hourHand As Hand
    Private WithEvents _minuteHand As Hand
    Private WithEvents _secondHand As Hand
    Private WithEvents _centerPoint As Center

#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Value takes the current UTC instant plus UtcOffset, e.g. 10:15:00 UTC with an offset of
    ''' +02:00 gives 12:15:00. The result keeps DateTimeKind.Utc even though it is shifted, so it
    ''' must not be passed through ToLocalTime or a second offset.
    ''' </summary>
    Public Sub UpdateTime()
        Me.Value = Date.UtcNow + Me._utcOffset
    End Sub
    ''' <summary>
    ''' Resizes to the length of value while keeping existing entries. Added slots are Nothing, and
    ''' an empty value gives a zero-length array.
    ''' </summary>
    Private Sub InstantaniateBigMarkers(ByVal value As Marker())
        ReDim Preserve _bigMarkers(value.Length - 1)
    End Sub
    Private Sub InstantaniateSmallMarkers(ByVal value As Marker())
        ReDim Preserve _smallMarkers(value.Length - 1)
    End Sub
    Public Sub InitalizeSymbols()

    End Sub
    ''' <summary>
    ''' ReDim without Preserve discards the current symbols; every slot starts as Nothing.
    ''' </summary>
    Private Sub InstantiateSymbols(ByVal value As Symbol())
        ReDim Me._symbols(value.Length - 1)
    End Sub
    Private Sub ClockElementPropertyChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CreateClock()
    End Sub
    ''' <summary>
    ''' This runs on every timer tick, so its cost recurs once per UpdateFrequency interval.
    ''' </summary>
    Public Sub CreateClock()
        CreateSymbols()
        CreateBigMarkers()
        CreateSmallMarkers()
    End Sub
    Public Sub CreateSymbols()

    End Sub
    Public Sub CreateBigMarkers()
        Dim betweenSmall As Integer
        If _bigMarkers Is Nothing OrElse _smallMarkers Is Nothing Then Return
        ' This is the number of small-marker steps per big-marker step, i.e. small count / big
        ' count. With 12 big and 60 small markers, 30 / 6 = 5. The conversion to Integer rounds,
        ' so 5 big and 12 small gives 72 / 30 = 2.4, which becomes 2. Both arrays must be
        ' non-null. An empty big-marker array makes the quotient infinite, and the Integer
        ' conversion then throws OverflowException.
        betweenSmall = (360 / _bigMarkers.Length) / (360 / _smallMarkers.Length)
        Dim i As Integer
        For i = 0 To _bigMarkers.Length
            Dim degree As Single
            ' Markers are spaced evenly from 0 degrees. With 12 big markers, i = 3 gives 90.
            degree = (360 / _bigMarkers.Length) * i

        Next
    End Sub

    Public Sub CreateSmallMarkers()

    End Sub

#End Region
#Region "Clock"
#Region "Public Elements"

    <DisplayName("Symbols Visible"), Category("Clock")> Public Property SymbolsVisible() As Boolean
        Get
            Return _symbolsVisible
        End Get
        Set(ByVal value As Boolean)
            ' Setting this only stores the flag; no repaint or event follows.
            _symbolsVisible = value
        End Set
    End Property

    <DisplayName("Big Ticks"), Category("Clock")> Public Property BigTicks() As Boolean
        Get
            Return _bigTicks
        End Get
        Set(ByVal value As Boolean)
            _bigTicks = value
        End Set
    End Property

    <Category("Clock"), DisplayName("Small Ticks")> Public Property SmallTicks() As Boolean
        Get
            Return _smallTicks
        End Get
        Set(ByVal value As Boolean)
            _smallTicks = value
        End Set
    End Property

#Region "Hands"
    ''' <summary>
    ''' Represents clock's hour-hand object.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Elements"), Description("Represents clock's hour-hand object.")> Public Property HourHand() As Hand
        Get
            Return _hourHand
        End Get
        Set(ByVal value As Hand)
            ' Content serialization makes the designer write the hand's properties rather than the
            ' object reference.
            _hourHand = value
        End Set
    End Property
    ''' <summary>
    ''' Represents clock's minute-hand object.
    ''' </summary>
    <Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Represents clock's minute-hand object.")> Public Property MinuteHand() As Hand
        Get
            Return _minuteHand
        End Get
        Set(ByVal value As Hand)
            _minuteHand = value
        End Set
    End Property
    ''' <summary>
    ''' Represents clock's second-hand object.
    ''' </summary>
    <Category("Elements"), Description("Represents clock's second-hand object."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> Public Property SecondHand() As Hand
        Get
            Return _secondHand
        End Get
        Set(ByVal value As Hand)
            _secondHand = value
        End Set
    End Property
#End Region
#Region "Center"
    ''' <summary>
    ''' Represents clock's center-point object.
    ''' </summary>
    <Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Represents clock's center-point object.")> Public Property CenterPoint() As Center
        Get
            Return _centerPoint
        End Get
        Set(ByVal value As Center)
            _centerPoint = value
        End Set
    End Property
#End Region
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Represents an array of clock's big-markers.
    ''' </summary>
    <TypeConverter(GetType(ClockElementArrayConverter)), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Represents an array of clock's big-markers.")> Public Property BigMarkers() As Marker()
        Get
            Return _bigMarkers
        End Get
        Set(ByVal value As Marker())
            ' The caller's array instance is stored as is, and assigning it does not rebuild the
            ' clock.
            _bigMarkers = value
        End Set
    End Property

    ''' <summary>
    ''' Represents an array of clock's small-markers.
    ''' </summary>
    <Description("Represents an array of clock's small-markers."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(GetType(ClockElementArrayConverter)), Category("Elements")> Public Property SmallMarkers() As Marker()
        Get
            Return _smallMarkers
        End Get
        Set(ByVal value As Marker())
            _smallMarkers = value
        End Set
    End Property

    ''' <summary>
    ''' Represents an array of clock's symbols.
    ''' </summary>
    <Description("Represents an array of clock's symbols."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(GetType(ClockElementArrayConverter))> Public Property Symbols() As Symbol()
        Get
            Return _symbols
        End Get
        Set(ByVal value As Symbol())
            _symbols = value
        End Set
    End Property
#End Region

#End Region
#Region "Analog Clock Control (Inherited)"
#Region "Public Properties"

    ''' <summary>
    ''' Indicates the clock's Coordinated Universal Time (UTC) offset.
    ''' </summary>
    <Description("Indicates the clock's Coordinated Universal Time (UTC) offset."), RefreshProperties(RefreshProperties.Repaint), DefaultValue(GetType(TimeSpan), "00:00:00"), Bindable(True), Category("Behavior")> Public Overloads Property UtcOffset() As TimeSpan
        Get
            Return _utcOffset
        End Get
        Set(ByVal value As TimeSpan)
            ' Only a real change raises UtcChanged. The shown Value is not recomputed here; it
            ' follows on the next UpdateTime, which runs on a timer tick or when Running is
            ' switched on.
            If _utcOffset <> value Then
                _utcOffset = value
                Me.OnUtcChanged(EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Indicates the clock's frame color.
    ''' </summary>
    <DefaultValue(GetType(Color), "Black"), Bindable(True), Description("Indicates the clock's frame color."), Category("Appearance")> Public Overloads Property FrameColor() As Color
        Get
            Return Me._frameColor
        End Get
        Set(ByVal value As Color)
            ' Refresh repaints synchronously before the event, so FrameColorChanged handlers see
            ' the frame already drawn in the new color.
            If _frameColor <> value Then
                _frameColor = value
                Me.Refresh()
                Me.OnFrameColorChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    Public Property FrameWidth As Single
        Get
            Return _frameWidth
        End Get
        Set(ByVal value As Single)
            ' There is no equality check, so every set rebuilds the clock even when the value is
            ' unchanged.
            _frameWidth = value
            Me.CreateClock()
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether the clock is running.
    ''' </summary>
    <Bindable(True), DefaultValue(False), Category("Behavior"), Description("Indicates whether the clock is running.")> Public Overloads Property Running() As Boolean
        Get
            Return _running
        End Get
        Set(ByVal value As Boolean)
            If _running <> value Then
                _running = value
                ' The timer's Enabled state always follows Running.
                Me.UpdateTimer.Enabled = value
                ' When switched on, the time is set immediately instead of one interval later.
                ' Every switch raises ClockRunningChanged in this setter.
                If value Then
                    Me.UpdateTime()
                End If
                Me.OnClockRunningChanged(EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Indicates the clock's border style
    ''' </summary>
    <Bindable(True), DefaultValue(GetType(ClockBorderStyles), "None"), Description("Indicates the clock's border style"), Category("Appearance")> Public Shadows Property BorderStyle() As ClockBorderStyles
        Get
            Return _borderStyle
        End Get
        Set(ByVal value As ClockBorderStyles)
            If _borderStyle <> value Then
                _borderStyle = value
                Me.OnBorderStyleChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates the clock's update frequency (in milliseconds).
    ''' </summary>
    <Category("Behavior"), Description("Indicates the clock's update frequency (in milliseconds)."), Bindable(True), DefaultValue(100)> Public Overloads Property UpdateFrequency() As Integer
        Get
            ' There is no backing field; the interval lives on the timer itself, whose default of
            ' 100 ms matches DefaultValue(100).
            Return Me.UpdateTimer.Interval
        End Get
        Set(ByVal value As Integer)
            ' Negative values are rejected before the timer is touched, so no event is raised for
            ' them.
            If value < 0 Then Throw New ArgumentOutOfRangeException("value")
            If Me.UpdateTimer.Interval <> value Then
                Me.UpdateTimer.Interval = value
                Me.OnUpdateFrequencyChanged(EventArgs.Empty)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The clock's date and time.
    ''' </summary>
    <Description("The clock's date and time."), Category("Behavior")> Public Overloads Property Value() As DateTime
        Get
            Return _dateTime
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares ticks only and ignores Kind. Only a real change raises
            ' TimeChanged and moves the hands.
            If _dateTime <> value Then
                _dateTime = value
                Me.OnTimeChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets area where the clock will draw in.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Overloads Property Rectangle() As RectangleF
        Get
            Return _rectangle
        End Get
    End Property

    ''' <summary>
    ''' Gets the clock's radius.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Overloads Property Radius() As Single
        Get
            Return _radius
        End Get
    End Property

    ''' <summary>
    ''' Gets whether the control is initialized.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Overloads Property Initialized() As Boolean
        Get
            Return _initialized
        End Get
    End Property

#End Region
#Region "Public Shared Methods"
    Public Shared Function GetPoint(ByVal e As PointF, ByVal x As Double, ByVal y As Single) As PointF
        ' Y is subtracted because screen Y grows downward, so a positive y moves the point up. A
        ' centre of (100, 100) with x = 10 and y = 20 gives (110, 80).
        Return New PointF(e.X + x, e.Y - y)
    End Function


#End Region
#Region "Public Methods"

    Private Sub CalculateSize()
        ' The diameter is 80% of the shorter client side. For a 200 x 150 control the radius is
        ' 60, giving a 120 x 120 square at (40, 14). The square is centred and then moved up by 1.
        ' A zero-sized control yields radius 0, which UpdateElements uses to skip work.
        _radius = Math.Min(Me.ClientRectangle.Width, Me.ClientRectangle.Height) / 2.5
        _rectangle = New RectangleF((Me.ClientRectangle.Width / 2) - _radius, (Me.ClientRectangle.Height / 2) - _radius - 1, _radius * 2, _radius * 2)
    End Sub

    Private Sub UpdateElements()
        ' A radius of 0 means no size has been computed yet, so the elements are not updated. Once
        ' the radius is nonzero, element fields that are not set are skipped.
        If Me._radius <> 0 Then
            If Me._hourHand IsNot Nothing Then Me._hourHand.UpdateAfterCalculation(Me._utcOffset, Me._dateTime)
            If Me._minuteHand IsNot Nothing Then Me._minuteHand.UpdateAfterCalculation(Me._utcOffset, Me._dateTime)
            If Me._secondHand IsNot Nothing Then Me._secondHand.UpdateAfterCalculation(Me._utcOffset, Me._dateTime)
            If Me._centerPoint IsNot Nothing Then Me._centerPoint.UpdateAfterCalculation(Me._utcOffset, Me._dateTime)
        End If
    End Sub

    Private Sub Clock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' When running, the time is set at load so the first paint shows the current time instead
        ' of the default DateTime.
        If Me._running Then Me.UpdateTime()

    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
        ' The clock is rebuilt before the time is advanced on each tick.
        Me.CreateClock()
        If Me._running Then Me.UpdateTime()
    End Sub

    Private Sub Clock_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub SmallMarkerProperties_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

    End Sub
#End Region

#Region "Events"

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The page unit is set before the base call so every Paint handler draws in pixels.
        ' Radius and Rectangle are computed from ClientRectangle in pixels, so each drawn
        ' length matches the computed value.
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        MyBase.OnPaint(e)
    End Sub

    Protected Overridable Sub OnBackgroundPaint(ByVal e As PaintEventArgs)

    End Sub

    Protected Overridable Sub OnSmallMarkersPainted(ByVal e As PaintEventArgs)

    End Sub

    Protected Overridable Sub OnBigMarkersPainted(ByVal e As PaintEventArgs)

    End Sub

    Protected Overridable Sub OnSymbolsPainted(ByVal e As PaintEventArgs)

    End Sub

    Protected Overridable Sub OnFramePainting(ByVal e As PaintEventArgs)

    End Sub

    Protected Overridable Sub OnFramePainted(ByVal e As PaintEventArgs)

    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        'Do not delete!
        'If you delete this things will collapse anyway.
        MyBase.OnResize(e)
        ' The base call comes first so Resize handlers run, then the size is recomputed and
        ' repainted at once.
        Me.ResizeClock()
    End Sub

    Public Sub ResizeClock()
        Me.CalculateSize()
        ' Refresh repaints synchronously, so the new Radius and Rectangle are drawn before this
        ' returns.
        Me.Refresh()
    End Sub

    'Change value is called by Value
    Protected Overridable Sub OnTimeChanged(ByVal e As EventArgs)
        ' TimeChanged is raised before UpdateElements, so its handlers see the hands still
        ' positioned for the previous time.
        RaiseEvent TimeChanged(Me, e)
        Me.UpdateElements()
    End Sub
    Protected Overridable Sub OnUtcChanged(ByVal e As EventArgs)
        RaiseEvent UtcChanged(Me, e)
    End Sub
    Protected Overridable Sub OnFrameColorChanged(ByVal e As EventArgs)
        RaiseEvent FrameColorChanged(Me, e)
    End Sub
    Protected Overridable Sub OnBorderStyleChanged(ByVal e As EventArgs)
        RaiseEvent BorderStyleChanged(Me, e)
    End Sub
    Protected Overridable Sub OnUpdateFrequencyChanged(ByVal e As EventArgs)
        RaiseEvent UpdateFrequencyChanged(Me, e)
    End Sub
    Protected Overridable Sub OnClockRunningChanged(ByVal e As EventArgs)
        RaiseEvent ClockRunningChanged(Me, e)
    End Sub

#End Region
#End Region
End Class
