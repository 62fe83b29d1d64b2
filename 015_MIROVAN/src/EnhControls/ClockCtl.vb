' Draws an analog clock as a WinForms user control and raises events around its state and drawing.
' Most property setters store a backing field and raise a matching change event only when the
' value actually differs; they pass Nothing as the event arguments. A timer tick recomputes Value
' from the current UTC time plus UtcOffset and then invalidates the control. OnPaint hands the
' whole client area to BackgroundPaint subscribers. OnResize calls ResizeClock, which works out
' the drawing rectangle and radius and then fills in default hands and a center point. The
' hand-painting handlers turn Value into angles and fill shapes built by Hand.GetHandPoints around
' CenterPoint.Position.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

Namespace EnhControls
''' <summary>
''' Displays analog clock.
''' </summary>
<DebuggerDisplay("DateTime = {DateTime}"),
  DefaultEvent("TimeChanged"),
  ToolboxBitmap(GetType(ClockCtl), "clock.bmp"),
  DefaultProperty("Name"),
  DefaultBindingProperty("UtcOffset"),
  Serializable(),
  Description("Displays analog clock.")>
Partial Public Class ClockCtl : Inherits System.Windows.Forms.UserControl
#Region "Events"

    ''' <summary>
    ''' Occurs when the clock's time changed.
    ''' </summary>
    <Category("Property Changed"),
      Description("Occurs when the clock's time changed.")>
    Public Event TimeChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when the clock's UTC changed.
    ''' </summary>
    <Description("Occurs when the clock's UTC changed."),
      Category("Property Changed")>
    Public Event UtcChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when the clock's update changed.
    ''' </summary>
    <Description("Occurs when the clock's update changed."),
      Category("Property Changed")>
    Public Event ClockRunningChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when an element property changed.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when an element property changed.")>
    Public Event ElementPropertyChanged As PropertyChangedEventHandler

    ''' <summary>
    ''' Occurs when the clock's frame color changed.
    ''' </summary>
    <Category("Property Changed"),
      Description("Occurs when the clock's frame color changed.")>
    Public Event FrameColorChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when the clock's border style changed.
    ''' </summary>
    <Description("Occurs when the clock's border style changed."),
      Category("Property Changed")>
    Public Event BorderStyleChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when the clock's update frequency changed.
    ''' </summary>
    <Description("Occurs when the clock's update frequency changed."),
      Category("Property Changed")>
    Public Event UpdateFrequencyChanged As System.EventHandler

    ''' <summary>
    ''' Occurs when the clock's background needs repainting.
    ''' </summary>
    <Description("Occurs when the clock's background needs repainting."),
      Category("Appearance")>
    Public Event BackgroundPaint As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when a small-marker object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a small-marker object needs repainting.")>
    Public Event SmallMarkerPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when a small-marker objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a small-marker objects had been painted.")>
    Public Event SmallMarkerPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when all small-marker objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when all small-marker objects had been painted.")>
    Public Event SmallMarkersPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when a big-marker object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a big-marker object needs repainting.")>
    Public Event BigMarkerPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when a big-marker objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a big-marker objects had been painted.")>
    Public Event BigMarkerPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when all big-marker objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when all big-marker objects had been painted.")>
    Public Event BigMarkersPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the clock's frame needs repainting.
    ''' </summary>
    <Category("Appearance"),
      Description("Occurs when the clock's frame needs repainting.")>
    Public Event FramePainting As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the clock's frame had been painted.
    ''' </summary>
    <Category("Appearance"),
      Description("Occurs when the clock's frame had been painted.")>
    Public Event FramePainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when a symbol object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a symbol object needs repainting.")>
    Public Event SymbolPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when a symbol objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a symbol objects had been painted.")>
    Public Event SymbolPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when all symbol objects had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when all symbol objects had been painted.")>
    Public Event SymbolsPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when a custom symbol painting is required.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when a custom symbol painting is required.")>
    Public Event CustomSymbolPainting As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the hour-hand object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the hour-hand object needs repainting.")>
    Public Event HourHandPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when the hour-hand object had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the hour-hand object had been painted.")>
    Public Event HourHandPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the minute-hand object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the minute-hand object needs repainting.")>
    Public Event MinuteHandPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when the minute-hand object had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the minute-hand object had been painted.")>
    Public Event MinuteHandPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the second-hand object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the second-hand object needs repainting.")>
    Public Event SecondHandPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when the second-hand object had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the second-hand object had been painted.")>
    Public Event SecondHandPainted As System.Windows.Forms.PaintEventHandler

    ''' <summary>
    ''' Occurs when the center-point object needs repainting.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the center-point object needs repainting.")>
    Public Event CenterPointPainting As EventHandler(Of PaintEventArgs)

    ''' <summary>
    ''' Occurs when the center-point object had been painted.
    ''' </summary>
    <Category("Elements"),
      Description("Occurs when the center-point object had been painted.")>
    Public Event CenterPointPainted As System.Windows.Forms.PaintEventHandler

#End Region

#Region "Declarations"
    ''' <summary>
    ''' Set the clock's border style.
    ''' </summary>
    Private bBorderStyle As ClockBorderStyles = ClockBorderStyles.None
    ''' <summary>
    ''' ResizeClock clears this flag when the usable area is 5 pixels or less in either direction;
    ''' the Initialized property exposes it read-only.
    ''' </summary>
    Private bInitialized As Boolean
    Private bUpdating As Boolean

    ''' <summary>
    ''' Get the bounding rectangle.
    ''' </summary>
    Private bRectangle As RectangleF

    ''' <summary>
    ''' Set the clock's date and time.
    ''' </summary>
    Private bValue As DateTime
    ''' <summary>
    ''' Set the clock's frame color.
    ''' </summary>
    Private bFrameColor As Color
    ''' <summary>
    ''' Set the clock's frame width.
    ''' </summary>
    Private bFrameWidth As Single
    ''' <summary>
    ''' Set the radius.
    ''' </summary>
    Private bRadius As Single
    ''' <summary>
    ''' Set the clock's Coordinated Universal Time (UTC) offset.
    ''' </summary>
    Private bUtcOffset As TimeSpan
    ''' <summary>
    ''' The clock's elements.
    ''' </summary>
    Private bSmallMarkers() As Marker
    ''' <summary>
    ''' The clock's elements.
    ''' </summary>
    Private bBigMarkers() As Marker
    ''' <summary>
    ''' The clock's symbols.
    ''' </summary>
    Private bSymbols() As Symbol
    ''' <summary>
    ''' Set if symbols visible.
    ''' </summary>
    Private bSymbolsVisible As Boolean
    ''' <summary>
    ''' Determines whether the clock is running.
    ''' </summary>
    Private bIsClockRunning As Boolean
    ''' <summary>
    ''' Indicates whether big ticks are shown.
    ''' </summary>
    Private bBigTicks As Boolean
    ''' <summary>
    ''' Indicates whether small ticks are shown.
    ''' </summary>
    Private bSmallTicks As Boolean


#End Region

#Region "Elements"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can subscribe to its Painting event.
    ''' Assigning a new Hand through the property detaches those handlers from the old instance and
    ''' attaches them to the new one. OnLinePainting and OnSmallMarkerPainting both handle this
    ''' hand's Painting event.
    ''' </summary>
    Private WithEvents _hourHand As Hand
    <Category("Elements"),
      Description("Represents clock's hour-hand object."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Property HourHand() As Hand
        Get
            ' Returns Nothing until a value is assigned or ResizeClock creates a default Hand on a
            ' large enough resize.
            Return Me._hourHand
        End Get
        Set(value As Hand)
            ' Assigning a hand here does not repaint; the new hand appears on the next
            ' invalidation.
            Me._hourHand = value
        End Set
    End Property
    ''' <summary>
    ''' Declared WithEvents so that OnLinePainting's Handles clause follows whichever Hand is
    ''' currently assigned.
    ''' </summary>
    Private WithEvents _minuteHand As Hand
    <Category("Elements"),
      Description("Represents clock's minute-hand object."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Property MinuteHand() As Hand
        Get
            Return Me._minuteHand
        End Get
        Set(value As Hand)
            Me._minuteHand = value
        End Set
    End Property

    ''' <summary>
    ''' Declared WithEvents so that OnLinePainting's Handles clause follows whichever Hand is
    ''' currently assigned. OnSecondHandPainting also outlines this hand's Region.
    ''' </summary>
    Private WithEvents _secondHand As Hand
    <Category("Elements"),
      Description("Represents clock's second-hand object."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Property SecondHand() As Hand
        Get
            Return Me._secondHand
        End Get
        Set(value As Hand)
            Me._secondHand = value
        End Set
    End Property

    ''' <summary>
    ''' Its Position is the pivot passed to Hand.GetHandPoints for all three hands. ResizeClock
    ''' moves it to the control's middle only while it is still (0,0).
    ''' </summary>
    Private WithEvents _centerPoint As Center
    <Category("Elements"),
      Description("Represents clock's center-point object."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Property CenterPoint() As Center
        Get
            Return Me._centerPoint
        End Get
        Set(value As Center)
            Me._centerPoint = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the flag without invalidating, so a change shows only after a later
    ''' repaint, such as the next timer tick.
    ''' </summary>
    <Category("Clock"),
        DisplayName("Symbols Visible")>
    Public Property SymbolsVisible() As Boolean
        Get
            Return Me.bSymbolsVisible
        End Get
        Set(value As Boolean)
            Me.bSymbolsVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Stored without a repaint, the same as SymbolsVisible.
    ''' </summary>
    <DisplayName("Big Ticks"),
      Category("Clock")>
    Public Property BigTicks() As Boolean
        Get
            Return Me.bBigTicks
        End Get
        Set(value As Boolean)
            Me.bBigTicks = value
        End Set
    End Property
    ''' <summary>
    ''' Stored without a repaint, the same as SymbolsVisible.
    ''' </summary>
    <DisplayName("Small Ticks"),
      Category("Clock")>
    Public Property SmallTicks() As Boolean
        Get
            Return Me.bSmallTicks
        End Get
        Set(value As Boolean)
            Me.bSmallTicks = value
        End Set
    End Property


#Region "Array Elements"

    ''' <summary>
    ''' The TypeConverter and Content serialization let the designer edit and persist the array's
    ''' items rather than the array reference.
    ''' </summary>
    <Category("Elements"),
      Description("Represents an array of clock's big-markers."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
      TypeConverter(GetType(ClockElementArrayConverter))>
    Public Property BigMarkers() As Marker()
        Get
            Return bBigMarkers
        End Get
        Set(ByVal Value As Marker())
            ' The setter stores the array, calls CreateBigMarkers, and then raises
            ' BigMarkersPainted synchronously on a temporary Graphics covering the client
            ' rectangle. Unlike SmallMarkers, it does not invalidate the control.
            bBigMarkers = Value
            CreateBigMarkers()
            ' The Graphics from CreateGraphics is disposed at End Using. Subscribers must
            ' therefore finish drawing inside the event and must not keep the object.
            Using _g As Graphics = Me.CreateGraphics()
                OnBigMarkersPainted(New PaintEventArgs(_g, Me.ClientRectangle))
            End Using


        End Set
    End Property

    <Category("Elements"),
      Description("Represents an array of clock's small-markers."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
      TypeConverter(GetType(ClockElementArrayConverter))>
    Public Property SmallMarkers() As Marker()
        Get
            Return bSmallMarkers
        End Get
        Set(ByVal Value As Marker())
            ' Stores the array and rebuilds the markers, then queues a normal repaint instead of
            ' drawing right away.
            bSmallMarkers = Value
            CreateSmallMarkers()
            Me.Invalidate()
        End Set
    End Property
    <Category("Elements"),
      Description("Represents an array of clock's symbols."),
      DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
      TypeConverter(GetType(ClockElementArrayConverter))>
    Public Property Symbols() As Symbol()
        Get
            Return bSymbols
        End Get
        Set(ByVal Value As Symbol())
            ' Stores the array and calls CreateSymbols, but neither repaints nor raises an event.
            bSymbols = Value
            CreateSymbols()

        End Set
    End Property
#End Region

#End Region

#Region "Properties"

    ''' <summary>
    ''' Indicates the clock's Coordinated Universal Time (UTC) offset.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint),
      DefaultValue(GetType(TimeSpan), "00:00:00"),
      Description("Indicates the clock's Coordinated Universal Time (UTC) offset."),
      Bindable(True),
Category("Behavior")>
    Public Property UtcOffset() As TimeSpan
        Get
            Return bUtcOffset
        End Get
        Set(ByVal Value As TimeSpan)

            ' The comparison keeps UtcChanged from firing when the same offset is assigned again.
            ' The displayed time does not move until UpdateTime next runs, usually on the
            ' following timer tick.
            If Me.bUtcOffset <> Value Then
                Me.bUtcOffset = Value


                ' Handlers receive Nothing rather than EventArgs.Empty as their e argument; every
                ' change event raised by this control follows the same pattern.
                OnUtcChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates the clock's frame color.
    ''' </summary>
    <Category("Appearance"),
      DefaultValue(GetType(Color), "Black"),
      Description("Indicates the clock's frame color."),
  Bindable(True)>
    Public Property FrameColor() As Color
        Get
            Return bFrameColor
        End Get
        Set(ByVal Value As Color)
            ' Raises FrameColorChanged only on a real change. The setter does not invalidate the
            ' control, so a redraw depends on a subscriber or the next tick.
            If Me.bFrameColor <> Value Then
                Me.bFrameColor = Value
                OnFrameColorChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates the clock's frame width.
    ''' </summary>
    Public Property FrameWidth() As Single
        Get
            Return bFrameWidth
        End Get
        Set(ByVal Value As Single)
            ' The setter invalidates the control but does not recompute Rectangle or Radius.
            ' ResizeClock reads the new width only on the next resize.
            If Me.bFrameWidth <> Value Then
                Me.bFrameWidth = Value
                Me.Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Indicates whether the clock is running.
    ''' </summary>
    <DefaultValue(True), Description("Indicates whether the clock is running."),
      Bindable(True),
Category("Behavior")>
    Public Property Running() As Boolean
        Get
            Return bIsClockRunning
        End Get
        Set(ByVal Value As Boolean)
            ' Turns the update timer on or off directly, so no further ticks arrive after Running
            ' is set to False. The last Value stays displayed.
            If Me.bIsClockRunning <> Value Then
                Me.bIsClockRunning = Value
                Me.UpdateTimer.Enabled = Value
                OnClockRunningChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates the clock's border style
    ''' </summary>
    <DefaultValue(GetType(ClockBorderStyles), "None"),
      Description("Indicates the clock's border style"),
      Category("Appearance"),
  Bindable(True)>
    Public Property BorderStyle() As ClockBorderStyles
        Get
            Return bBorderStyle
        End Get
        Set(ByVal Value As ClockBorderStyles)
            ' BorderStyleChanged fires only when the style actually differs; the setter triggers
            ' no repaint itself.
            If Me.bBorderStyle <> Value Then
                Me.bBorderStyle = Value
                OnBorderStyleChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indicates the clock's update frequency (in milliseconds).
    ''' </summary>
    <DefaultValue(100),
Category("Behavior"), Bindable(True),
      Description("Indicates the clock's update frequency (in milliseconds).")>
    Public Property UpdateFrequency() As Integer
        Get
            ' No backing field exists: the timer's Interval is the single source of truth, so the
            ' getter reads it back directly.
            Return Me.UpdateTimer.Interval
        End Get
        Set(ByVal Value As Integer)
            ' The value goes straight to the timer's Interval. UpdateFrequencyChanged fires only
            ' when the interval actually changes.
            If Me.UpdateTimer.Interval <> Value Then
                Me.UpdateTimer.Interval = Value
                OnUpdateFrequencyChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The clock's date and time.
    ''' </summary>
    <Description("The clock's date and time."),
      Category("Behavior")>
    Public Property Value() As DateTime
        Get
            Return bValue
        End Get
        Set(ByVal Value As DateTime)
            ' TimeChanged fires only on a different DateTime. Because UtcNow has sub-millisecond
            ' resolution, practically every timer tick counts as a change.
            If Me.bValue <> Value Then
                Me.bValue = Value
                OnTimeChanged(Nothing)
            End If
        End Set
    End Property

    ''' <summary>
    ''' ResizeClock fills this in: it is inset by FrameWidth and shrunk by FrameWidth once. It stays
    ''' at its default until a resize larger than 5 pixels occurs.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Rectangle() As System.Drawing.RectangleF
        Get
            Return Me.bRectangle
        End Get
    End Property

    ''' <summary>
    ''' Half the shorter side of Rectangle, as computed by ResizeClock; the default hand lengths are
    ''' derived from it.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Radius() As Single
        Get
            Return Me.bRadius
        End Get
    End Property

    ''' <summary>
    ''' Hidden from the property grid. Only ResizeClock writes the underlying flag in the code
    ''' shown.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return Me.bInitialized
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Converts an angle relative to a circle centered at the given point
    ''' with a given radius to a point on that circle.
    ''' </summary>
    Public Shared Function GetPoint(center As PointF, angle As Double, radius As Single) As PointF

        ' angle in radians: cos for x, sin for y.

        Return New PointF( _
                   CSng(center.X + Math.Cos(angle) * radius), _
                   CSng(center.Y + Math.Sin(angle) * radius)
            )
    End Function

    ''' <summary>
    ''' Updates the clock's date and time according to the current value of the Coordinated Universal Time (UTC).
    ''' </summary>
    Public Sub UpdateTime()
        ' Adds the offset to UTC now; for example, UtcNow 10:15 with an offset of 02:00 gives
        ' 12:15. DateTime.Add keeps the Utc kind even though the clock time is shifted. The
        ' assignment goes through the Value setter, so TimeChanged fires.
        Value = Date.UtcNow.Add(UtcOffset)
    End Sub

#Region "Ticks"

    Private Sub InitializeTicks()
    End Sub
#End Region

#Region "Symbols"

    Private Sub SyncSymbols()
    End Sub

    Private Sub InitializeSymbols(markers As Marker())

        For Each _symbol In markers
        Next
    End Sub


    Private Sub InsertElement(markers As Marker())
    End Sub

    ''' <summary>
    ''' A public entry point that passes the current Symbols array to InitializeSymbolElements.
    ''' </summary>
    Public Sub InitalizeSymbols()
        InitializeSymbolElements(Me.Symbols)
    End Sub

    Private Sub InitializeSymbolElements(symbolElements As Symbol())
    End Sub

    Private Sub ElementsChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub CreateClock()
    End Sub
    Public Sub CreateSymbols()
    End Sub
    Public Sub CreateBigMarkers()
    End Sub
    Public Sub CreateSmallMarkers()
    End Sub
#End Region

#End Region


#Region "Event Handlers"

    ''' <summary>
    ''' Protected and overridable so a derived control can react before or instead of TimeChanged
    ''' subscribers. Callers here pass Nothing as e.
    ''' </summary>
    Protected Overridable Sub OnTimeChanged(ByVal e As System.EventArgs)
        RaiseEvent TimeChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Raised from the UtcOffset setter with Nothing as the event arguments.
    ''' </summary>
    Protected Overridable Sub OnUtcChanged(ByVal e As System.EventArgs)
        RaiseEvent UtcChanged(Me, e)
    End Sub
    Private Sub OnElementPropertyChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Value must be refreshed before Invalidate queues the repaint, so the paint that follows sees
    ''' the new time.
    ''' </summary>
    Private Sub UpdateTimer_Tick(sender As Object, e As EventArgs) Handles UpdateTimer.Tick
        UpdateTime()
        ' Invalidate only queues a WM_PAINT, so the actual drawing happens after this handler
        ' returns.
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' A single handler for the Painting events of all three hands, told apart by sender. TryCast
    ''' gives Nothing if the sender is not a Hand.
    ''' </summary>
    Private Sub OnLinePainting(sender As Object, e As PaintEventArgs) Handles _hourHand.Painting, _minuteHand.Painting, _secondHand.Painting
        Dim _line As Hand = TryCast(sender, Hand)
    End Sub

    ''' <summary>
    ''' Calling the base first lets ordinary Paint subscribers run. BackgroundPaint then gets a new
    ''' PaintEventArgs on the same Graphics, whose clip rectangle is the full client area instead of
    ''' the region that was invalidated.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        RaiseEvent BackgroundPaint( _
                               Me, _
                               New System.Windows.Forms.PaintEventArgs(e.Graphics, _
                                                                       Me.ClientRectangle)
        )
    End Sub
    Private Sub OnSymbolPainting(sender As Object, e As PaintEventArgs)
    End Sub
#Region "Painting"


    ''' <summary>
    ''' This handler is also wired to the hour hand's Painting event, so each hour-hand Painting
    ''' raise reaches both this handler and OnLinePainting. The type test makes the cast below
    ''' always succeed.
    ''' </summary>
    Private Sub OnSmallMarkerPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles _hourHand.Painting
        If TypeOf (sender) Is Hand Then
            Dim _marker As Hand = TryCast(sender, Hand)

        End If

    End Sub
    ''' <summary>
    ''' TryCast leaves _marker as Nothing when the sender is not a Marker.
    ''' </summary>
    Private Sub OnBigMarkerPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim _marker As Marker = TryCast(sender, Marker)

    End Sub
    ''' <summary>
    ''' The sender must be a Hand. Otherwise TryCast yields Nothing and the first member access on
    ''' it throws. Pen color and width come from the sender, but the ForeColor check and the
    ''' geometry read Me.HourHand, which may be a different object.
    ''' </summary>
    Private Sub OnHourHandPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim _hour As Hand = TryCast(sender, Hand)
        Using _pen As New Pen(_hour.Color)
        _pen.Width = _hour.PenWidth
        ' On the first paint with no ForeColor, the control's ForeColor is written back into
        ' HourHand for later paints. This paint still uses the hand's Color; later paints take the
        ' else branch.
        If Me.HourHand.ForeColor.IsEmpty Then

            HourHand.ForeColor = Me.ForeColor
        Else

            _pen.Color = HourHand.ForeColor
        End If

        Dim _hourAngle As Double
        Dim _hours As Double

        ' VB's / operator returns a Double, so the fractions are not truncated. For example, Hour
        ' 15 gives (15 - 12) / 12 * 360 = 90 degrees, and Hour 12 gives 360, which is the same
        ' direction as 0. Minutes are ignored, so the hand jumps once per hour.
        If Me.Value.Hour > 12 Then
            _hours = ((Me.Value.Hour - 12) / 12 * 360)
        Else
            _hours = ((Me.Value.Hour / 12) * 360)
        End If
        ' The With block references no member of HourHand; only the degree-to-radian conversion
        ' runs, for example 90 × π/180 ≈ 1.5708.
        With HourHand
            ' construct HourHand: convert degrees to radians
            _hourAngle = (_hours) * (Math.PI / 180)
        End With

        ' Style and length come from the HourHand property, and the pivot comes from CenterPoint,
        ' which must already be set (ResizeClock does that).
        Dim _p As PointF() = Hand.GetHandPoints(_hourAngle, Me.CenterPoint.Position, HourHand.HandStyle, HourHand.Length)

        ' FillClosedCurve fills a cardinal spline through the points, so corners come out rounded
        ' rather than straight-edged. The outline pen has the default width of 1 rather than
        ' PenWidth.
        e.Graphics.FillClosedCurve(_pen.Brush, _p)
        Using _outline As New Pen(_pen.Color)
            e.Graphics.DrawClosedCurve(_outline, _p)
        End Using
        End Using


    End Sub
    ''' <summary>
    ''' Same contract as OnHourHandPainting: the sender must be a Hand, and color, style and length
    ''' are read from the MinuteHand property.
    ''' </summary>
    Private Sub OnMinuteHandPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim _minute As Hand = TryCast(sender, Hand)

        Using _pen As New Pen(_minute.Color)
        _pen.Width = _minute.PenWidth
        ' Same first-paint fallback as the hour hand: the control's ForeColor is copied into
        ' MinuteHand, and this paint uses the hand's Color.
        If Me.MinuteHand.ForeColor.IsEmpty Then

            MinuteHand.ForeColor = Me.ForeColor
        Else

            _pen.Color = MinuteHand.ForeColor
        End If

        ' Get Angle
        Dim _minuteAngle As Double
        ' The minute becomes 6 degrees per step in radians; for example, minute 45 gives 270
        ' degrees, about 4.712. Seconds are ignored, so the hand moves once a minute. The With
        ' block itself is not used.
        With _minute
            ' construct minuteHand
            _minuteAngle = Me.Value.Minute * (360 / 60) * (Math.PI / 180)
        End With
        ' Uses the same pivot as the other hands, so all three rotate around CenterPoint.Position.
        Dim _p As PointF() = Hand.GetHandPoints(_minuteAngle, Me.CenterPoint.Position, MinuteHand.HandStyle, MinuteHand.Length)

        ' Fills the shape and then traces it with a 1-pixel outline in the same color, as for the
        ' hour hand.
        e.Graphics.FillClosedCurve(_pen.Brush, _p)
        Using _outline As New Pen(_pen.Color)
            e.Graphics.DrawClosedCurve(_outline, _p)
        End Using
        End Using
    End Sub
    ''' <summary>
    ''' Same contract as the other hand painters: the sender must be a Hand.
    ''' </summary>
    Private Sub OnSecondHandPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        Dim _second As Hand = TryCast(sender, Hand)

        Using _pen As New Pen(_second.Color)
        _pen.Width = _second.PenWidth
        ' Same first-paint ForeColor fallback as the hour and minute hands.
        If Me.SecondHand.ForeColor.IsEmpty Then
            SecondHand.ForeColor = Me.ForeColor
        Else
            _pen.Color = SecondHand.ForeColor

        End If

        Dim _secondAngle As Double
        ' Whole seconds only, 6 degrees each; for example, second 30 gives 180 degrees, which is π
        ' radians. The hand therefore steps once per second, no matter how short UpdateFrequency
        ' is.
        With SecondHand
            ' construct SecondHand
            _secondAngle = Me.Value.Second * (360 / 60) * (Math.PI / 180)
        End With

        ' Draw SecondHand
        Dim _p As PointF() = Hand.GetHandPoints(_secondAngle, Me.CenterPoint.Position, SecondHand.HandStyle, SecondHand.Length)

        e.Graphics.FillClosedCurve(_pen.Brush, _p)
        Using _outline As New Pen(_pen.Color)
            e.Graphics.DrawClosedCurve(_outline, _p)

            ' Besides the hand outline, this also draws the hand's Region bounds with the same
            ' 1-pixel pen.
            e.Graphics.DrawRectangle(_outline, _second.Region)
        End Using
        End Using

    End Sub

    Private Sub OnCenterPointPainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnSmallMarkerPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnBigMarkerPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnSymbolPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnHourHandPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnMinuteHandPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub OnSecondHandPainted(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub OnFramePainting(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
    End Sub

#End Region

    Private Sub OnElementPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
    End Sub


#End Region

#Region "Event Generating"
    ''' <summary>
    ''' Raises BackgroundPaint with the caller's arguments unchanged, unlike OnPaint, which
    ''' substitutes the full client rectangle.
    ''' </summary>
    Protected Overridable Sub OnBackgroundPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent BackgroundPaint(Me, e)
    End Sub
    ''' <summary>
    ''' ResizeClock calls this with a temporary Graphics that is disposed right after the raise.
    ''' </summary>
    Protected Overridable Sub OnSmallMarkersPainted(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent SmallMarkersPainted(Me, e)
    End Sub
    ''' <summary>
    ''' The BigMarkers setter calls this with a temporary Graphics that is disposed right after the
    ''' raise.
    ''' </summary>
    Protected Overridable Sub OnBigMarkersPainted(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent BigMarkersPainted(Me, e)
    End Sub
    Protected Overridable Sub OnSymbolsPainted(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent SymbolsPainted(Me, e)
    End Sub

    Protected Overridable Sub OnFramePainting(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent FramePainting(Me, e)
    End Sub
    Protected Overridable Sub OnFramePainted(ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent FramePainted(Me, e)
    End Sub

    ''' <summary>
    ''' Calling the base first updates Width and Height before ResizeClock reads them, so the layout
    ''' is recalculated on every size change.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ResizeClock()
    End Sub
    ''' <summary>
    ''' Performs layout and lazy setup. It derives Rectangle and Radius, raises ClockRunningChanged
    ''' and SmallMarkersPainted, queues a repaint, and creates any missing hands or center point.
    ''' Because Invalidate only queues a paint, the defaults below are in place before drawing runs.
    ''' </summary>
    Public Sub ResizeClock()
        ' FrameWidth is subtracted once while the origin is also shifted by it. For a 150×150
        ' control with FrameWidth 4, W = H = 146, and the rectangle runs from 4 to 150.
        Dim W As Single = Me.Width - Me.FrameWidth
        Dim H As Single = Me.Height - Me.FrameWidth
        ' Returning here also skips creating the default hands and center, so on a tiny control
        ' HourHand, MinuteHand, SecondHand and CenterPoint can remain Nothing.
        If W <= 5 OrElse H <= 5 Then
            Me.bInitialized = False
            Return
        End If
        bRectangle.X = Me.FrameWidth

        bRectangle.Y = Me.FrameWidth
        bRectangle.Size = New SizeF(W, H)
        ' Taking the smaller half keeps the face circular on non-square controls; 146×146 gives a
        ' radius of 73.
        bRadius = Math.Min(W / 2, H / 2)

        ' This fires on every successful resize even though Running has not changed, so its
        ' listeners cannot rely on it meaning a start or stop.
        OnClockRunningChanged(Nothing)

        ' The temporary Graphics is disposed after the raise, so SmallMarkersPainted handlers must
        ' draw synchronously.
        Using _g As Graphics = Me.CreateGraphics()
            OnSmallMarkersPainted(New PaintEventArgs(_g, Me.ClientRectangle))
        End Using

        Me.Invalidate()
        ' Assigning through the property wires the WithEvents handlers to the new hand.
        If HourHand Is Nothing Then HourHand = New Hand


        ' Lengths are filled in only while they are 0, so later resizes do not rescale hands
        ' already sized. With Radius 73 and FrameWidth 4, the hour hand gets 73 - 24 = 49.
        If HourHand.Length = 0 Then HourHand.Length = Me.Radius - (20 + Me.FrameWidth)

        If MinuteHand Is Nothing Then MinuteHand = New Hand

        ' Continuing that example, the minute hand gets 73 - 14 = 59, between the hour and second
        ' hands.
        If MinuteHand.Length = 0 Then MinuteHand.Length = Me.Radius - (10 + Me.FrameWidth)

        If SecondHand Is Nothing Then SecondHand = New Hand


        ' The second hand is the longest: with Radius 73 and FrameWidth 4 it gets 73 - 7 = 66.
        If SecondHand.Length = 0 Then SecondHand.Length = Me.Radius - (3 + Me.FrameWidth)

        If CenterPoint Is Nothing Then CenterPoint = New Center

        ' The center is the middle of the whole control, not of Rectangle; for example, 150×150
        ' gives (75, 75). It is set only while Position is still (0,0), so once set it stays put
        ' on later resizes.
        If CenterPoint.Position = New PointF() Then CenterPoint.Position = New PointF(Me.Width / 2, Me.Height / 2)
    End Sub


    ''' <summary>
    ''' Raised from the FrameColor setter only when the color changes.
    ''' </summary>
    Protected Overridable Sub OnFrameColorChanged(ByVal e As System.EventArgs)
        RaiseEvent FrameColorChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Raised from the BorderStyle setter only when the style changes.
    ''' </summary>
    Protected Overridable Sub OnBorderStyleChanged(ByVal e As System.EventArgs)
        RaiseEvent BorderStyleChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Raised from the UpdateFrequency setter after the timer's Interval has been changed.
    ''' </summary>
    Protected Overridable Sub OnUpdateFrequencyChanged(ByVal e As System.EventArgs)
        RaiseEvent UpdateFrequencyChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Called both from the Running setter and from every successful ResizeClock.
    ''' </summary>
    Protected Overridable Sub OnClockRunningChanged(ByVal e As System.EventArgs)
        RaiseEvent ClockRunningChanged(Me, e)
    End Sub

#End Region


End Class
End Namespace
