' Implements an analog clock as a Windows Forms control. Each timer tick reads the current UTC
' time, adds a configurable offset, and passes the result to UpdateTime, which turns it into
' fractional values for the hour, minute and second hands. OnPaint then draws, in a fixed order,
' the 60 small markers, 12 big markers, 12 symbols, the three hands, the center point and an
' optional frame. The marker and symbol arrays are filled at Load by CreateClock, unless a setter
' has already supplied them. Their painting and property-change events are forwarded as the
' control's own events. Resizing pushes the new radius down to every element that exists.
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Drawing

<Serializable(), Description("Displays analog clock."), DebuggerDisplay("DateTime = {DateTime}"), DesignerGenerated(), DefaultBindingProperty("UtcOffset"), DefaultEvent("TimeChanged"), DefaultProperty("Name"), ToolboxBitmap(GetType(ClockCtl), "clock.bmp")> Partial Public Class ClockCtl

#Region "Events"

	''' <summary>
	''' Raised by the Value setter and by UpdateTime whenever the whole second differs from the last
	''' one seen, so timer ticks faster than one second raise it at most once per second.
	''' </summary>
	<Description("Occurs when the clock's time changed."), Category("Property Changed")> Public Event TimeChanged As EventHandler
	<Description("Occurs when the clock's UTC changed."), Category("Property Changed")> Public Event UtcChanged As EventHandler
	<Description("Occurs when the clock's update changed."), Category("Property Changed")> Public Event ClockRunningChanged As EventHandler

	''' <summary>
	''' Raised from Element_PropertyChanged for hands, the center point, markers and symbols alike.
	''' The sender tells which element changed.
	''' </summary>
	<Description("Occurs when an element property changed."), Category("Elements")> Public Event ElementPropertyChanged As PropertyChangedEventHandler

	<Description("Occurs when the clock's frame color changed."), Category("Property Changed")> Public Event FrameColorChanged As EventHandler
	<Description("Occurs when the clock's frame width changed."), Category("Property Changed")> Public Event FrameWidthChanged As EventHandler
	<Description("Occurs when the clock's border style changed."), Category("Property Changed")> Public Event BorderStyleChanged As EventHandler
	<Description("Occurs when the clock's update frequency changed."), Category("Property Changed")> Public Event UpdateFrequencyChanged As EventHandler

	''' <summary>
	''' OnPaint raises this before drawing anything, so whatever a handler draws ends up underneath
	''' every marker, symbol and hand.
	''' </summary>
	<Description("Occurs when the clock's background needs repainting."), Category("Appearance")> Public Event BackgroundPaint As PaintEventHandler


	''' <summary>
	''' Forwarded per marker from each element's ElementPainting event, with the marker as sender.
	''' The plural SmallMarkersPainted fires once after the whole loop, with the control as sender.
	''' </summary>
	<Description("Occurs when a small-marker object needs repainting."), Category("Elements")> Public Event SmallMarkerPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when a small-marker objects had been painted."), Category("Elements")> Public Event SmallMarkerPainted As PaintEventHandler
	<Description("Occurs when all small-marker objects had been painted."), Category("Elements")> Public Event SmallMarkersPainted As PaintEventHandler

	<Description("Occurs when a big-marker object needs repainting."), Category("Elements")> Public Event BigMarkerPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when a big-marker objects had been painted."), Category("Elements")> Public Event BigMarkerPainted As PaintEventHandler
	<Description("Occurs when all big-marker objects had been painted."), Category("Elements")> Public Event BigMarkersPainted As PaintEventHandler

	''' <summary>
	''' Raised after the hands and center point are drawn and before the frame pen is applied, so a
	''' handler draws above the hands but below the frame.
	''' </summary>
	<Description("Occurs when the clock's frame needs repainting."), Category("Appearance")> Public Event FramePainting As PaintEventHandler
	<Description("Occurs when the clock's frame had been painted."), Category("Appearance")> Public Event FramePainted As PaintEventHandler


	<Description("Occurs when a symbol object needs repainting."), Category("Elements")> Public Event SymbolPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when a symbol objects had been painted."), Category("Elements")> Public Event SymbolPainted As PaintEventHandler
	<Description("Occurs when all symbol objects had been painted."), Category("Elements")> Public Event SymbolsPainted As PaintEventHandler
	<Description("Occurs when a custom symbol painting is required."), Category("Elements")> Public Event CustomSymbolPainting As PaintEventHandler


	<Description("Occurs when the hour-hand object needs repainting."), Category("Elements")> Public Event HourHandPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when the hour-hand object had been painted."), Category("Elements")> Public Event HourHandPainted As PaintEventHandler

	<Description("Occurs when the minute-hand object needs repainting."), Category("Elements")> Public Event MinuteHandPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when the minute-hand object had been painted."), Category("Elements")> Public Event MinuteHandPainted As PaintEventHandler

	<Description("Occurs when the second-hand object needs repainting."), Category("Elements")> Public Event SecondHandPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when the second-hand object had been painted."), Category("Elements")> Public Event SecondHandPainted As PaintEventHandler

	<Description("Occurs when the center-point object needs repainting."), Category("Elements")> Public Event CenterPointPainting As EventHandler(Of PaintEventArgs)
	<Description("Occurs when the center-point object had been painted."), Category("Elements")> Public Event CenterPointPainted As PaintEventHandler

#End Region


#Region "Fields"

	''' <summary>
	''' These three flags gate the small-marker, big-marker and symbol loops in OnPaint. The hands
	''' and center point are painted regardless of them.
	''' </summary>
	Private m_SymbolsVisible As Boolean = True
	Private m_BigTicks As Boolean = True
	Private m_SmallTicks As Boolean = True
	''' <summary>
	''' Tested bitwise against Round, RoundFrame and FixedSingle, so a single value can switch on
	''' more than one of those behaviors.
	''' </summary>
	Private _borderStyle As ClockBorderStyles
	''' <summary>
	''' These are the drawing bounds and radius shared by the region, the frame and all elements.
	''' ResizeClock recomputes them and hands the radius down to each element.
	''' </summary>
	Private _rect As RectangleF
	''' <summary>
	''' WithEvents makes the Handles clauses below follow whatever object sits in these fields.
	''' Assigning a new hand through its property detaches the old object's handlers and attaches
	''' them to the new one.
	''' </summary>
	Private WithEvents _hourHand, _minuteHand, _secondHand As Hand
	Private WithEvents _centerPoint As Center
	''' <summary>
	''' This is the displayed local time. The constructor and each timer tick set it to UTC plus
	''' _utcOffset; the Value setter can overwrite it directly.
	''' </summary>
	Private _dateTime As DateTime
	Private _frameColor As Color = Color.Black
	Private _frameWidth As Single = 1
	Private _radius As Single

	''' <summary>
	''' The sizes 12, 60 and 12 (upper bounds 11, 59, 11) match the length checks in the array
	''' setters. Entries are Nothing until CreateClock or a setter fills them.
	''' </summary>
	Private _bigMarkers(11) As Marker
	Private _smallMarkers(59) As Marker
	Private _symbols(11) As Symbol
	Dim _utcOffset As TimeSpan
	''' <summary>
	''' Each flag marks its array as filled and wired. The Create methods skip work when it is set,
	''' ResizeClock only walks arrays whose flag is set, and Initialized ANDs all three.
	''' </summary>
	Private _symbolsInitalized As Boolean
	Private _bigMarkersInitalized As Boolean
	Private _smallMarkersInitalized As Boolean
#End Region

#Region "Properties"

	<DisplayName("Symbols Visible")> <Category("Clock")> _
	Public Property SymbolsVisible() As Boolean
		Get
			Return m_SymbolsVisible
		End Get
		Set(ByVal value As Boolean)
			m_SymbolsVisible = value
			' Invalidate(False) schedules a repaint of this control without its children. No
			' changed event is raised for this property.
			Invalidate(False)
		End Set
	End Property

	<DisplayName("Big Ticks")> <Category("Clock")> _
	Public Property BigTicks() As Boolean
		Get
			Return m_BigTicks
		End Get
		Set(ByVal value As Boolean)
			m_BigTicks = value
			Invalidate(False)
		End Set
	End Property

	<DisplayName("Small Ticks")> <Category("Clock")> _
	Public Property SmallTicks() As Boolean
		Get
			Return m_SmallTicks
		End Get
		Set(ByVal value As Boolean)
			m_SmallTicks = value
			Invalidate(False)
		End Set
	End Property

	''' <summary>
	''' The setter only stores the reference. The new hand keeps its own ClockRadius until the next
	''' ResizeClock and its own Value until the next UpdateTime, and no repaint is requested here.
	''' </summary>
	<Description("Represents clock's hour-hand object."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
	Public Property HourHand() As Hand
		Get
			Return _hourHand
		End Get
		Set(ByVal value As Hand)
			_hourHand = value
		End Set
	End Property

	<Description("Represents clock's minute-hand object."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
	Public Property MinuteHand() As Hand
		Get
			Return _minuteHand
		End Get
		Set(ByVal value As Hand)
			_minuteHand = value
		End Set
	End Property

	<Description("Represents clock's second-hand object."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
	Public Property SecondHand() As Hand
		Get
			Return _secondHand
		End Get
		Set(ByVal value As Hand)
			_secondHand = value
		End Set
	End Property

	<Description("Represents clock's center-point object."), Category("Elements"), _
	DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> Public Property CenterPoint() As Center
		Get
			Return _centerPoint
		End Get
		Set(ByVal value As Center)
			_centerPoint = value
		End Set
	End Property

	<Description("Represents an array of clock's big-markers."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(GetType(ClockElementArrayConverter)), Editor(GetType(ElementArrayEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property BigMarkers() As Marker()
		Get
			Return _bigMarkers
		End Get
		Set(ByVal value As Marker())
			' Both checks run before any wiring, so a rejected array leaves the current array and
			' its handlers untouched.
			If value Is Nothing Then Throw New ArgumentNullException("bigMarkers")
			If value.Length <> 12 Then Throw New ArgumentOutOfRangeException("bigMarkers", value, "The clock must have 12 big-markers!")
			' Handlers are attached to every element on the first assignment, and later to each
			' element that differs from the current one at the same index.
			For i As Integer = 0 To UBound(value)
				If _bigMarkersInitalized = False OrElse _bigMarkers(i) IsNot value(i) Then InitalizeBigMarkers(New Marker() {value(i)})
			Next
			_bigMarkersInitalized = True

			' The caller's array reference is kept as is. Elements written into it later bypass
			' the per-index comparison above and get no handlers.
			_bigMarkers = value
			Invalidate(False)
		End Set
	End Property

	<Description("Represents an array of clock's small-markers."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(GetType(ClockElementArrayConverter)), Editor(GetType(ElementArrayEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property SmallMarkers() As Marker()
		Get
			Return _smallMarkers
		End Get
		Set(ByVal value As Marker())
			If value Is Nothing Then Throw New ArgumentNullException("smallMarkers")
			If value.Length <> 60 Then Throw New ArgumentOutOfRangeException("smallMarkers", value, "The clock must have 60 small-markers!")
			' Same wiring rule as for BigMarkers: each element is compared at its index.
			For i As Integer = 0 To UBound(value)
				If _smallMarkersInitalized = False OrElse _smallMarkers(i) IsNot value(i) Then InitalizeSmallMarkers(New Marker() {value(i)})
			Next
			_smallMarkersInitalized = True

			_smallMarkers = value
			Invalidate(False)
		End Set
	End Property

	<Description("Represents an array of clock's symbols."), Category("Elements"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(GetType(ClockElementArrayConverter)), Editor(GetType(ElementArrayEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Symbols() As Symbol()
		Get
			Return _symbols
		End Get
		Set(ByVal value As Symbol())
			If value Is Nothing Then Throw New ArgumentNullException("symbols")
			If value.Length <> 12 Then Throw New ArgumentOutOfRangeException("symbols", value, "The clock must have 12 symbols!")
			' Same wiring rule as for BigMarkers: each element is compared at its index.
			For i As Integer = 0 To UBound(value)
				If _symbolsInitalized = False OrElse _symbols(i) IsNot value(i) Then InitalizeSymbols(New Symbol() {value(i)})
			Next
			_symbolsInitalized = True

			_symbols = value
			Invalidate(False)
		End Set
	End Property

	<Description("Indicates the clock's Coordinated Universal Time (UTC) offset."), Category("Behavior"), Bindable(True), RefreshProperties(RefreshProperties.Repaint), DefaultValue(GetType(TimeSpan), "00:00:00")> Public Property UtcOffset() As TimeSpan
		Get
			Return _utcOffset
		End Get
		Set(ByVal value As TimeSpan)
			' Both bounds are inclusive. For example, 23:59:00 passes, while 1.00:00:00 (24 hours)
			' throws before any state changes.
			If value < TimeSpan.Parse("-23:59:00") OrElse value > TimeSpan.Parse("23:59:00") Then Throw New ArgumentOutOfRangeException("utcOffset", value, "The value must be in the range -23:59:00 to 23:59:00.")
			If _utcOffset <> value Then
				' The displayed time shifts by the difference between the new and old offsets
				' rather than being re-read from the clock. Example: going from 01:00 to 03:00
				' adds two hours to whatever _dateTime currently holds.
				_dateTime = _dateTime.AddTicks((value - _utcOffset).Ticks)
				_utcOffset = value
				UpdateTime()
				OnUtcChanged(New EventArgs)
			End If
		End Set
	End Property

	<Description("Indicates the clock's frame color."), Category("Appearance"), Bindable(True), DefaultValue(GetType(Color), "Black")> Public Property FrameColor() As Color
		Get
			Return _frameColor
		End Get
		Set(ByVal value As Color)
			' Equal values return early, so a repeated set neither repaints nor raises
			' FrameColorChanged.
			If _frameColor <> value Then
				_frameColor = value
				Invalidate(False)
				OnFrameColorChanged(New EventArgs)
			End If
		End Set
	End Property

	''' <summary>
	''' OnFramePainting insets the frame by half this width so the stroke stays inside _rect. The
	''' changed event is raised directly, with no overridable On method.
	''' </summary>
	Public Property FrameWidth() As Single
		Get
			Return _frameWidth
		End Get
		Set(ByVal value As Single)
			If _frameWidth <> value Then
				_frameWidth = value
				Invalidate(False)
				RaiseEvent FrameWidthChanged(Me, New EventArgs)
			End If
		End Set
	End Property

	<Description("Indicates whether the clock is running."), Category("Behavior"), Bindable(True), DefaultValue(True)> Public Property Running() As Boolean
		Get
			' Running has no backing field; the timer's Enabled state is the single source of
			' truth.
			Return UpdateTimer.Enabled
		End Get
		Set(ByVal value As Boolean)
			If UpdateTimer.Enabled <> value Then
				UpdateTimer.Enabled = value
				' UpdateTime re-applies the current _dateTime to the hands without reading the
				' clock. A fresh time arrives only with the next tick.
				UpdateTime()
				OnClockRunningChanged(New EventArgs)
			End If
		End Set
	End Property

	<Description("Indicates the clock's border style"), Category("Appearance"), Bindable(True), DefaultValue(GetType(ClockBorderStyles), "None")> Public Property BorderStyle() As ClockBorderStyles
		Get
			Return _borderStyle
		End Get
		Set(ByVal value As ClockBorderStyles)
			' Enum.IsDefined accepts only values that are named members, so an OR of flags passes
			' only if that exact combination is itself declared.
			If Not [Enum].IsDefined(GetType(ClockBorderStyles), value) Then Throw New InvalidEnumArgumentException("borderStyle", CInt(value), GetType(ClockBorderStyles))

			If _borderStyle <> value Then
				_borderStyle = value
				' The region is rebuilt before painting so the round or rectangular clip is in
				' place. Refresh repaints synchronously instead of waiting like Invalidate.
				SetClockRegion()
				Refresh()
				OnBorderStyleChanged(New EventArgs)
			End If
		End Set
	End Property

	<Description("Indicates the clock's update frequency (in milliseconds)."), Category("Behavior"), Bindable(True), DefaultValue(100)> Public Property UpdateFrequency() As Integer
		Get
			Return UpdateTimer.Interval
		End Get
		Set(ByVal value As Integer)
			' IEEERemainder rounds the quotient to the nearest integer. For 25 it gives 100 - 25*4
			' = 0, which is accepted; for 3 it gives 100 - 3*33 = 1, which throws; for 200 it
			' gives 100 - 200*0 = 100, which also throws.
			If value > 100 OrElse value < 1 OrElse Math.IEEERemainder(100, value) <> 0 Then
				If Math.IEEERemainder(100, value) <> 0 Then
					Dim message As Text.StringBuilder = New Text.StringBuilder
					message.AppendLine("The value should be in the range 1 to 100 and must divide 100 without a remainder.")
					message.AppendLine("Example:")
					message.AppendLine("1")
					message.AppendLine("2")
					message.AppendLine("4")
					message.AppendLine("5")
					message.AppendLine("10")
					message.AppendLine("20")
					message.AppendLine("25")
					message.AppendLine("50")
					message.AppendLine("100")
					Throw New ArgumentOutOfRangeException("updateFrequency", value, message.ToString)
				End If
			End If

			UpdateTimer.Interval = value
			' Raised on every accepted set, even when the interval is unchanged.
			OnUpdateFrequencyChanged(New EventArgs)
		End Set
	End Property

	<Description("The clock's date and time."), Category("Behavior")> Public Property Value() As DateTime
		Get
			Return _dateTime
		End Get
		Set(ByVal value As DateTime)
			' No range or change check is made here. While Running is on, the next tick replaces
			' this value with UTC plus offset. If UpdateTime also sees a new second, TimeChanged
			' is raised twice for one set.
			_dateTime = value
			UpdateTime()
			OnTimeChanged(New EventArgs)
		End Set
	End Property

	<Browsable(False)> Public ReadOnly Property Rectangle() As RectangleF
		Get
			Return _rect
		End Get
	End Property

	<Browsable(False)> Public ReadOnly Property Radius() As Single
		Get
			Return _radius
		End Get
	End Property

	<Browsable(False)> Public ReadOnly Property Initialized() As Boolean
		Get
			' This is True only after all three arrays have been filled, whether by CreateClock or
			' by the setters.
			Return _bigMarkersInitalized And _smallMarkersInitalized And _symbolsInitalized
		End Get
	End Property

#End Region

#Region "Ctor"
	Public Sub New()

		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		_dateTime = DateTime.UtcNow.AddTicks(_utcOffset.Ticks)
		' _utcOffset is still zero here, so _dateTime starts as plain UTC. The rectangle must be
		' set first because its radius is passed to every element created below.
		SetClockRectangle()

		_hourHand = New Hand("HourHand", _radius, 0.65F, 5.0F, 0.2F, 30)
		_minuteHand = New Hand("MinuteHand", _radius, 0.8F, 5.0F, 0.2F, 6)
		_secondHand = New Hand("SecondHand", _radius, 0.9F, 1.0F, 0.2F, 6)
		_centerPoint = New Center(_radius, 0.03F)

		' Base paths are built once at creation. Markers and symbols are not created here; they
		' wait for Load.
		HourHand.UpdateBasePath()
		MinuteHand.UpdateBasePath()
		SecondHand.UpdateBasePath()
		CenterPoint.UpdateBasePath()
	End Sub

#End Region

#Region "Shared Methods"

	''' <summary>
	''' The angle is in radians, and Y is subtracted because screen Y grows downward. Example: start
	''' (100,100), radius 50 gives (150,100) at angle 0 and (100,50) at pi/2.
	''' </summary>
	Public Shared Function GetPoint(ByVal startPoint As PointF, ByVal angle As Double, ByVal radius As Single) As PointF
		Dim positionX, positionY As Single

		positionY = CSng(startPoint.Y - Math.Sin(angle) * radius)
		positionX = CSng(startPoint.X + Math.Cos(angle) * radius)

		Return New PointF(positionX, positionY)
	End Function

#End Region

#Region "Methods"
	Public Sub UpdateTime()
		' In VB a Static local in an instance method is kept per instance. Starting at -1, which
		' no real second matches, guarantees the first call raises TimeChanged.
		Static lastsec As Integer = -1

		' Step motion jumps once per whole second. Otherwise milliseconds are added as a fraction:
		' 12 s 345 ms gives 12.345.
		If _secondHand.Motion = HandMotion.Step Then
			_secondHand.Value = _dateTime.Second
		Else
			_secondHand.Value = _dateTime.Second + _dateTime.Millisecond / 1000
		End If

		If MinuteHand.Motion = HandMotion.Step Then
			_minuteHand.Value = _dateTime.Minute
		Else
			' Sweep motion adds seconds as a fraction of a minute. Example: 30 min 45 s gives
			' 30.75.
			_minuteHand.Value = _dateTime.Minute + _dateTime.Second / 60
		End If

		' The hour hand always sweeps and ignores its Motion. It receives the 0-23 hour, so 14:30
		' gives 14.5.
		_hourHand.Value = _dateTime.Hour + _dateTime.Minute / 60

		If lastsec <> _dateTime.Second Then
			lastsec = _dateTime.Second

			OnTimeChanged(New EventArgs)
		End If
	End Sub

	Private Sub SetClockRegion()
		' The Round flag selects an elliptical clip. The ellipse starts one pixel up and left of
		' _rect and is one pixel larger, so its right and bottom edges meet _rect's.
		If (_borderStyle And ClockBorderStyles.Round) <> 0 Then
			Dim RoundPath As New Drawing2D.GraphicsPath
			RoundPath.AddEllipse(_rect.X - 1, _rect.Y - 1, _rect.Width + 1, _rect.Height + 1)
			RoundPath.CloseAllFigures()
			Region = New Region(RoundPath)
			' The path is only needed to build the region, so it is disposed right after the
			' Region is constructed from it.
			RoundPath.Dispose()
		Else
			Dim RectPath As New Drawing2D.GraphicsPath
			RectPath.AddRectangle(_rect)
			RectPath.CloseAllFigures()
			Region = New Region(RectPath)
			RectPath.Dispose()
		End If
	End Sub

	''' <summary>
	''' These are called by the BigMarkers setter with one-element arrays so that only new or
	''' replaced markers are wired. Their base path is rebuilt against the current radius.
	''' </summary>
	Private Sub InitalizeBigMarkers(ByVal markerArray As Marker())
		For Each element As Marker In markerArray
			AddHandler element.PropertyChanged, AddressOf Element_PropertyChanged
			AddHandler element.ElementPainting, AddressOf BigMarkers_ElementPainting
			AddHandler element.ElementPainted, AddressOf BigMarkers_ElementPainted
			element.UpdateBasePath()
		Next
	End Sub

	Private Sub InitalizeSmallMarkers(ByVal markerArray As Marker())
		For Each element As Marker In markerArray
			AddHandler element.PropertyChanged, AddressOf Element_PropertyChanged
			AddHandler element.ElementPainting, AddressOf SmallMarkers_ElementPainting
			AddHandler element.ElementPainted, AddressOf SmallMarkers_ElementPainted
			element.UpdateBasePath()
		Next
	End Sub

	''' <summary>
	''' Wires the whole current _symbols array. Each call attaches another set of handlers, so
	''' calling it on already-wired symbols makes their events reach this control more than once.
	''' </summary>
	Public Sub InitalizeSymbols()
		InitalizeSymbols(_symbols)
	End Sub

	''' <summary>
	''' Unlike the marker variants, this wires events only and leaves the symbols' base paths as
	''' they are.
	''' </summary>
	Private Sub InitalizeSymbols(ByVal symbolArray As Symbol())
		For Each element As Symbol In symbolArray
			AddHandler element.PropertyChanged, AddressOf Element_PropertyChanged
			AddHandler element.ElementPainting, AddressOf Symbols_ElementPainting
			AddHandler element.ElementPainted, AddressOf Symbols_ElementPainted
		Next
	End Sub

	Private Sub Clock_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
		' The elements are built at Load rather than in the constructor, so arrays assigned by
		' setters beforehand are kept. UpdateTime then puts the hands at the current time.
		CreateClock()
		UpdateTime()
	End Sub

	''' <summary>
	''' Each Create method is a no-op when its array is already initialized, so calling CreateClock
	''' again rebuilds nothing.
	''' </summary>
	Public Sub CreateClock()
		CreateSmallMarkers()
		CreateBigMarkers()
		CreateSymbols()
	End Sub

	Public Sub CreateSymbols()
		If _symbolsInitalized = False Then
			Dim angle As Integer
			Dim symbol As Symbol

			For i As Integer = 0 To UBound(_symbols)
				' Index 0 sits at 90 degrees, the top, and each step goes 30 degrees clockwise,
				' wrapped into 0-359. Example: i = 4 gives 90 - 120 = -30, which becomes 330.
				angle = 90 - (i * 30)
				If angle < 0 Then angle += 360
				symbol = New Symbol("Symbol" & i, _radius, 0.82F, angle, i, New System.Drawing.Point(1, 1))
				_symbols(i) = symbol
				AddHandler symbol.PropertyChanged, AddressOf Element_PropertyChanged
				AddHandler symbol.ElementPainting, AddressOf Symbols_ElementPainting
				AddHandler symbol.ElementPainted, AddressOf Symbols_ElementPainted
			Next
			_symbolsInitalized = True
		End If
	End Sub

	Public Sub CreateBigMarkers()
		If _bigMarkersInitalized = False Then
			Dim angle As Integer
			Dim bigMarker As Marker

			For i As Integer = 0 To UBound(_bigMarkers)
				angle = 90 - (i * 30)
				If angle < 0 Then angle += 360
				' Every big marker starts black with the same size factors; only the name and
				' angle differ by index.
				bigMarker = New Marker("BigMarker" & i, _radius, 1, angle, Color.Black, 1, 0.06F)
				_bigMarkers(i) = bigMarker
				AddHandler bigMarker.PropertyChanged, AddressOf Element_PropertyChanged
				AddHandler bigMarker.ElementPainting, AddressOf BigMarkers_ElementPainting
				AddHandler bigMarker.ElementPainted, AddressOf BigMarkers_ElementPainted
				bigMarker.UpdateBasePath()
			Next
			_bigMarkersInitalized = True
		End If
	End Sub

	Public Sub CreateSmallMarkers()
		If _smallMarkersInitalized = False Then
			Dim angle As Integer
			Dim smallMarker As Marker

			For i As Integer = 0 To UBound(_smallMarkers)
				' Small markers step 6 degrees, so 60 of them close the circle. Example: i = 20
				' gives 90 - 120 = -30, which wraps to 330, the same angle as big marker 4.
				angle = 90 - (i * 6)
				If angle < 0 Then angle += 360
				smallMarker = New Marker("SmallMarker" & i, _radius, 1, angle, Color.Black, 1, 0.03F, True)
				_smallMarkers(i) = smallMarker
				AddHandler smallMarker.PropertyChanged, AddressOf Element_PropertyChanged
				AddHandler smallMarker.ElementPainting, AddressOf SmallMarkers_ElementPainting
				AddHandler smallMarker.ElementPainted, AddressOf SmallMarkers_ElementPainted
				smallMarker.UpdateBasePath()
			Next
			_smallMarkersInitalized = True
		End If
	End Sub

	Private Sub UpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTimer.Tick
		' Each tick re-reads UTC and adds the offset, discarding any time set through Value.
		_dateTime = DateTime.UtcNow.AddTicks(_utcOffset.Ticks)
		UpdateTime()
	End Sub

	Private Sub Clock1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
		' Disabling the control stops the timer, and enabling it starts it again, through the
		' Running setter and its changed event.
		Running = Enabled
	End Sub

	''' <summary>
	''' These hand and center forwarders rely on the WithEvents fields. They pass the element itself
	''' as sender, not the control.
	''' </summary>
	Private Sub _hourHand_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _hourHand.ElementPainted
		RaiseEvent HourHandPainted(sender, e)
	End Sub

	Private Sub _hourHand_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _hourHand.ElementPainting
		RaiseEvent HourHandPainting(sender, e)
	End Sub

	Private Sub _minuteHand_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _minuteHand.ElementPainted
		RaiseEvent MinuteHandPainted(sender, e)
	End Sub

	Private Sub _minuteHand_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _minuteHand.ElementPainting
		RaiseEvent MinuteHandPainting(sender, e)
	End Sub

	Private Sub _secondHand_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _secondHand.ElementPainted
		RaiseEvent SecondHandPainted(sender, e)
	End Sub

	Private Sub _secondHand_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _secondHand.ElementPainting
		RaiseEvent SecondHandPainting(sender, e)
	End Sub

	Private Sub _centerPoint_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _centerPoint.ElementPainted
		RaiseEvent CenterPointPainted(sender, e)
	End Sub

	Private Sub _centerPoint_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _centerPoint.ElementPainting
		RaiseEvent CenterPointPainting(sender, e)
	End Sub

	''' <summary>
	''' Marker and symbol forwarders are attached with AddHandler by the Create and Initalize
	''' methods, because array elements cannot be WithEvents.
	''' </summary>
	Private Sub BigMarkers_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent BigMarkerPainting(sender, e)
	End Sub

	Private Sub BigMarkers_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent BigMarkerPainted(sender, e)
	End Sub

	Private Sub SmallMarkers_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent SmallMarkerPainting(sender, e)
	End Sub

	Private Sub SmallMarkers_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent SmallMarkerPainted(sender, e)
	End Sub

	Private Sub Symbols_ElementPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent SymbolPainting(sender, e)
	End Sub

	Private Sub Symbols_ElementPainted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent SymbolPainted(sender, e)
	End Sub

	Private Sub Symbols_ElementCustomPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		RaiseEvent CustomSymbolPainting(sender, e)
	End Sub

	Private Sub Element_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _hourHand.PropertyChanged, _minuteHand.PropertyChanged, _secondHand.PropertyChanged, _centerPoint.PropertyChanged
		' Any element property change repaints the whole control, then re-raises the change with
		' the element as sender.
		Invalidate(False)
		RaiseEvent ElementPropertyChanged(sender, e)
	End Sub

	''' <summary>
	''' Later steps draw over earlier ones, so this order decides layering: background, small
	''' markers, big markers, symbols, hour, minute and second hands, center point, frame.
	''' </summary>
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

		OnBackgroundPaint(e)

		If m_SmallTicks Then
			For Each marker As Marker In _smallMarkers
				marker.Paint(e)
			Next
			OnSmallMarkersPainted(e)
		End If

		If m_BigTicks Then
			For Each marker As Marker In _bigMarkers
				marker.Paint(e)
			Next
			OnBigMarkersPainted(e)
		End If

		If m_SymbolsVisible Then
			For Each symbol As Symbol In _symbols
				symbol.Paint(e)
			Next
			OnSymbolsPainted(e)
		End If

		_hourHand.Paint(e)
		_minuteHand.Paint(e)
		_secondHand.Paint(e)

		_centerPoint.Paint(e)

		OnFramePainting(e)

		' The base call comes last, so Paint subscribers draw on top of the finished clock.
		MyBase.OnPaint(e)
	End Sub

	Protected Overridable Sub OnBackgroundPaint(ByVal e As PaintEventArgs)
		RaiseEvent BackgroundPaint(Me, e)
	End Sub

	Protected Overridable Sub OnSmallMarkersPainted(ByVal e As PaintEventArgs)
		RaiseEvent SmallMarkersPainted(Me, e)
	End Sub

	Protected Overridable Sub OnBigMarkersPainted(ByVal e As PaintEventArgs)
		RaiseEvent BigMarkersPainted(Me, e)
	End Sub

	Protected Overridable Sub OnSymbolsPainted(ByVal e As PaintEventArgs)
		RaiseEvent SymbolsPainted(Me, e)
	End Sub

	Protected Overridable Sub OnFramePainting(ByVal e As PaintEventArgs)
		RaiseEvent FramePainting(Me, e)
		' The rectangle is inset by half the pen width so the centered stroke stays inside _rect.
		' Example: width 4 and a 100x100 rect at 0,0 draw at 2,2 with size 96x96. Both frame
		' shapes are drawn when both flags are set.
		Using clockFramePen As New Pen(_frameColor, _frameWidth)
			If (_borderStyle And ClockBorderStyles.RoundFrame) <> 0 Then e.Graphics.DrawEllipse(clockFramePen, _rect.X + _frameWidth / 2, _rect.Y + _frameWidth / 2, _rect.Width - _frameWidth, _rect.Height - _frameWidth)
			If (_borderStyle And ClockBorderStyles.FixedSingle) <> 0 Then e.Graphics.DrawRectangle(clockFramePen, _rect.X + _frameWidth / 2, _rect.Y + _frameWidth / 2, _rect.Width - _frameWidth, _rect.Height - _frameWidth)
		End Using
		OnFramePainted(e)
	End Sub

	Protected Overridable Sub OnFramePainted(ByVal e As PaintEventArgs)
		RaiseEvent FramePainted(Me, e)
	End Sub

	''' <summary>
	''' The clock geometry is recomputed before the base Resize is raised, so Resize handlers
	''' already see the new Rectangle and Radius.
	''' </summary>
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		ResizeClock()
		MyBase.OnResize(e)
	End Sub

	''' <summary>
	''' Hands and center exist from the constructor and are always updated. The arrays are skipped
	''' while their flag is clear because their entries may still be Nothing.
	''' </summary>
	Public Sub ResizeClock()
		SetClockRectangle()
		SetClockRegion()

		_centerPoint.ClockRadius = _radius
		_hourHand.ClockRadius = _radius
		_minuteHand.ClockRadius = _radius
		_secondHand.ClockRadius = _radius

		If _bigMarkersInitalized Then
			For Each element As Marker In _bigMarkers
				element.ClockRadius = _radius
			Next
		End If

		If _smallMarkersInitalized Then
			For Each element As Marker In _smallMarkers
				element.ClockRadius = _radius
			Next
		End If

		If _symbolsInitalized Then
			For Each element As Symbol In _symbols
				element.ClockRadius = _radius
			Next
		End If
	End Sub

	''' <summary>
	''' This is called from both the Value setter and UpdateTime, so overriding it intercepts every
	''' TimeChanged raise.
	''' </summary>
	Protected Overridable Sub OnTimeChanged(ByVal e As EventArgs)
		RaiseEvent TimeChanged(Me, e)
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

End Class
