#Region "Imports Statements"
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
#End Region

#Region "Hand Class"
''' <summary>
''' Implements the <see cref="ClockElement" /> class to maintain a clock hand.
''' </summary>
''' <remarks>This class is most derived from the <see cref="ClockElement" /> class
''' and represents an implemetation of it.</remarks>
<Serializable()> _
Partial Public Class Hand
    Inherits ClockElement

#Region "Fields"
    ''' <summary>
    ''' A separate flag is needed because the base class's flag is private.
    ''' </summary>
    <NonSerialized()> Private _disposedValue As Boolean

    ''' <summary>
    ''' The unrotated outline, pointing up from the pivotal point. Paths and the matrix are not
    ''' serializable. UpdateBasePath and RotateHand recreate them when they are Nothing.
    ''' </summary>
    <NonSerialized()> Private _basePath As GraphicsPath
    <NonSerialized()> Private _tMatrix As Matrix
    ''' <summary>
    ''' A rotated copy of _basePath. This is the path that Paint draws and Path returns.
    ''' </summary>
    <NonSerialized()> Private _shiftPath As GraphicsPath
    Private _smoothMode As SmoothingModes
    Private _tailRelativeRadius As Single
    Private _value As Double
    Private _width As Single
    Private _style As HandStyle
    Private _motion As HandMotion

    'Angle between two successive clock ticks.
    Private ReadOnly _stepAngle As Integer
#End Region

#Region "Properties"

    ''' <summary>
    ''' WithEvents moves the handler to the new object whenever the field is reassigned. Changes
    ''' inside the attributes therefore keep bubbling up.
    ''' </summary>
    Private WithEvents _paintAttributes As PaintAttributes

    <Category("Appearance"), Description("Indicates the paint attributes for the element.") _
    > Public Property PaintAttributes() As PaintAttributes
        Get
            Return _paintAttributes
        End Get
        Set(ByVal value As PaintAttributes)
            If Not _paintAttributes.Equals(value) Then
                _paintAttributes = value
                OnPropertyChanged(New PropertyChangedEventArgs("PaintAttributes"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the element's width.
    ''' </summary>
    <Description("Indicates the element's width.")> _
    Public Property Width() As Single
        Get
            Return _width
        End Get
        Set(ByVal value As Single)
            ' The range is checked before the equality test, so a value below 1 is always
            ' rejected.
            If value < 1.0F Then
                Throw New ArgumentOutOfRangeException("width", value, "The value should be in the range 1 to " & Single.MaxValue)
            End If

            If _width <> value Then
                _width = value
                ' The width changes the outline's geometry, so the outline is rebuilt before
                ' listeners are notified.
                UpdateBasePath()

                OnPropertyChanged(New PropertyChangedEventArgs("Width"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the smooth mode to render the element.
    ''' </summary>
    <Description("Indicates the smoothing mode of the element."), DefaultValue(GetType(SmoothingModes), "AntiAlias") _
        > Public Property SmoothMode() As SmoothingModes
        Get
            Return _smoothMode
        End Get
        Set(ByVal value As SmoothingModes)
            ' Rejects integers cast to the enum that match no named value.
            If Not [Enum].IsDefined(GetType(SmoothingModes), value) Then
                Throw New InvalidEnumArgumentException("smoothMode", CInt(value), GetType(SmoothingModes))
            End If

            If _smoothMode <> value Then
                _smoothMode = value
                ' Listeners receive the name "SmoothMode". The mode only
                ' affects painting, so the path is not rebuilt.
                OnPropertyChanged(New PropertyChangedEventArgs("SmoothMode"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the tail relative radius of the element.
    ''' </summary>
    ''' <remarks>Indicates the prime length of the element relative to the the element's tail part.</remarks>
    <Description("Indicates the element's tail relative length that is directly proportional to the element's prime length."), _
    DefaultValue(0.2F), TypeConverter(GetType(PercentageConverter)) _
        > Public Property TailRelativeRadius() As Single
        Get
            Return _tailRelativeRadius
        End Get
        Set(ByVal value As Single)
            ' The tail length is PrimeLength × this value. A prime length of 80 and a value of
            ' 0.2 give a tail of 16 and a total length of 96.
            If value < 0.0 OrElse value > 1.0F Then
                Throw New ArgumentOutOfRangeException("tailRelativeRadius", value, "The value should be in the range 0% to 100%.")
            End If

            If _tailRelativeRadius <> value Then
                _tailRelativeRadius = value
                UpdateBasePath()

                OnPropertyChanged(New PropertyChangedEventArgs("TailRelativeRadius"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the element's style.
    ''' </summary>
    <Description("Indicates the element's style. If the style is 'Custom', than related 'CustomElementRequest' event " & _
        "should be handled."), DefaultValue(GetType(HandStyle), "Regular"), NotifyParentProperty(True)> _
    Public Property Style() As HandStyle
        Get
            Return _style
        End Get
        Set(ByVal value As HandStyle)
            If Not [Enum].IsDefined(GetType(HandStyle), value) Then
                Throw New InvalidEnumArgumentException("style", CInt(value), GetType(HandStyle))
            End If

            ' Only Regular and Pointed build an outline. With any other style, _basePath keeps
            ' its previous outline and is only rotated again.
            If _style <> value Then
                _style = value
                UpdateBasePath()

                OnPropertyChanged(New PropertyChangedEventArgs("Style"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the element's value.
    ''' </summary>
    <Description("Indicates the element's value.")> _
    Protected Friend Property Value() As Double
        Get
            Return _value
        End Get
        Set(ByVal value As Double)
            ' The angle is the step angle × the value, so only a rotation is needed. A step of
            ' 6 and a value of 15 give 90 degrees. GDI+ rotates clockwise on screen, so the
            ' hand points to 3 o'clock. The value is not bounded, and 75 gives 450 degrees,
            ' the same position.
            If _value <> value Then
                _value = value
                RotateHand()
                OnPropertyChanged(New PropertyChangedEventArgs("Value"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the element's move motion.
    ''' </summary>
    <Description("Indicates the element's move motion. If this property is 'Sweep' than the speed of the element " & _
        "can be controlled through the clock's 'UpdateFrequency' property."), DefaultValue(GetType(HandMotion), "Step") _
        > Public Property Motion() As HandMotion
        Get
            Return _motion
        End Get
        Set(ByVal value As HandMotion)
            If Not [Enum].IsDefined(GetType(HandMotion), value) Then
                Throw New InvalidEnumArgumentException("motion", CInt(value), GetType(HandMotion))
            End If

            ' Motion changes neither the outline nor the rotation. It is only stored and
            ' announced.
            If _motion <> value Then
                _motion = value
                OnPropertyChanged(New PropertyChangedEventArgs("Motion"))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets the clock hand's angle.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides ReadOnly Property Angle() As Single
        Get
            ' Replaces the base angle, which this class sets to 0 in its constructor.
            Return _stepAngle * _value
        End Get
    End Property


    ''' <summary>
    ''' Gets the clock hand's length.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Length() As Single
        Get
            ' The whole hand from tip to tail. A prime length of 80 and a tail of 16 give 96.
            Return PrimeLength + TailLength
        End Get
    End Property


    ''' <summary>
    ''' Gets the clock hand's prime length.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property PrimeLength() As Single
        Get
            ' The same value as the base Radius.
            Return ClockRadius * RelativeRadius
        End Get
    End Property


    ''' <summary>
    ''' Gets the clock hand's tail length.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property TailLength() As Single
        Get
            Return PrimeLength * _tailRelativeRadius
        End Get
    End Property


    ''' <summary>Gets the graphics path of the element.</summary>
    <Browsable(False)> _
    Public ReadOnly Property Path() As GraphicsPath
        Get
            ' Returns the internal path itself, not a copy. Changes made through it alter what
            ' Paint draws until the next RotateHand rebuilds it.
            Return _shiftPath
        End Get
    End Property
#End Region


#Region "Public methods"

    ''' <summary>
    ''' Creates a new hand element using the specified parameters.
    ''' </summary>
    ''' <param name="name">The name of the element.</param>
    ''' <param name="clockRadius">The clock's radius.</param>
    ''' <param name="relativePrimeLength">The element's relative prime length.</param>
    ''' <param name="width">The width of the element.</param>
    ''' <param name="tailRelativeLength">The element's relative tail length.</param>
    ''' <param name="stepAngle">The step angle between two successive clock hand's ticks.</param>
    ''' <remarks>Creates a new instance with the specified parameters.</remarks>
    Public Sub New(ByVal name As String, ByVal clockRadius As Single, ByVal relativePrimeLength As Single, _
                   ByVal width As Single, ByVal tailRelativeLength As Single, ByVal stepAngle As Integer)
        ' Defaults: black, visible, brush fill, antialiased, Regular style, Step motion and no
        ' tag.
        Me.New(name, clockRadius, relativePrimeLength, Color.Black, True, New PaintAttributes(PaintObject.Brush), _
               SmoothingModes.AntiAlias, width, tailRelativeLength, stepAngle, HandStyle.Regular, HandMotion.Step, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a new hand element using the specified parameters.
    ''' </summary>
    ''' <param name="name">The name of the element.</param>
    ''' <param name="clockRadius">The clock's radius.</param>
    ''' <param name="relativeRadius">The radius relative to the clock's radius.</param>
    ''' <param name="col">The color of the element.</param>
    ''' <param name="visible">Indicates whether the element is visible.</param>
    ''' <param name="paintAttributes">The <see cref="PaintAttributes" /> of the element.</param>
    ''' <param name="smoothMode">The smooth mode used to render the element.</param>
    ''' <param name="width">The width of the element.</param>
    ''' <param name="tailRelativeRadius">The tail relative radius.</param>
    ''' <param name="stepAngle">The hand increments.</param>
    ''' <param name="style">The style of the element.</param>
    ''' <param name="motion">The element's move motion.</param>
    ''' <param name="tag">The object to associate with the clock element.</param>
    ''' <remarks>Creates a new instance with the specified parameters.</remarks>
    Public Sub New(ByVal name As String, ByVal clockRadius As Single, _
                                        ByVal relativeRadius As Single, _
                                        ByVal col As Color, _
                                        ByVal visible As Boolean, _
                                        ByVal paintAttributes As PaintAttributes, _
                                        ByVal smoothMode As SmoothingModes, _
                                        ByVal width As Single, _
                                        ByVal tailRelativeRadius As Single, _
                                        ByVal stepAngle As Integer, _
                                        ByVal style As HandStyle, _
                                        ByVal motion As HandMotion, _
                                        ByVal tag As Object)
        ' The base angle is passed as 0 because this class computes its angle from Value and
        ' the step angle.
        MyBase.New(name, 0.0F, col, visible, relativeRadius, clockRadius, tag)

        ' Values are stored without the setters' validation. No outline is built here, so Path
        ' stays empty until UpdateBasePath runs.
        _paintAttributes = paintAttributes

        _smoothMode = smoothMode
        _width = width
        _tailRelativeRadius = tailRelativeRadius
        _stepAngle = stepAngle
        _style = style
        _motion = motion
        _basePath = New GraphicsPath()
        _tMatrix = New Matrix()
        _shiftPath = New GraphicsPath()
    End Sub


    ''' <summary>
    ''' Renders the element.
    ''' </summary>
    ''' <param name="e">A <see cref="PaintEventArgs" /> that contains the event data.</param>
    Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
        ' A hidden hand raises neither the ElementPainting nor the ElementPainted event.
        If Me.Visible Then
            Using pe As ClockPaintEventArgs = New ClockPaintEventArgs(e.Graphics, e.ClipRectangle)

                'Before painting...
                OnElementPainting(pe)

                ' SmoothingModes uses the same numbers as the GDI+ enum, so a direct cast is
                ' enough.
                pe.Graphics.SmoothingMode = CType(_smoothMode, Drawing2D.SmoothingMode)

                ' With a width above 1, ToRegular has widened the line into an area. A width
                ' of 1 leaves a bare line, which is drawn below with a 1-pixel pen in Color,
                ' ignoring the brush and PaintAttributes.
                If _width > 1 Then

                    If _paintAttributes.PaintObject = PaintObject.Brush Then
                        ' A brush present on pe after the ElementPainting handlers have run
                        ' takes precedence over Color.
                        If pe.Brush IsNot Nothing Then
                            pe.Graphics.FillPath(pe.Brush, _shiftPath)
                        Else
                            Using solidFill As SolidBrush = New SolidBrush(Me.Color)
                                pe.Graphics.FillPath(solidFill, _shiftPath)
                            End Using

                        End If
                    Else

                        If pe.Brush IsNot Nothing Then
                            Using outlinePen As Pen = New Pen(pe.Brush, _paintAttributes.PenWidth)
                                pe.Graphics.DrawPath(outlinePen, _shiftPath)
                            End Using
                        Else
                            Using outlinePen As Pen = New Pen(Me.Color, _paintAttributes.PenWidth)
                                pe.Graphics.DrawPath(outlinePen, _shiftPath)
                            End Using

                        End If
                    End If

                Else
                    Using outlinePen As Pen = New Pen(Me.Color)
                        pe.Graphics.DrawPath(outlinePen, _shiftPath)
                    End Using

                End If
            End Using

            ' The caller's e is passed rather than pe, because pe has been disposed at End
            ' Using.
            OnElementPainted(e)
        End If
    End Sub

    ''' <summary>
    ''' Updates the base path.
    ''' </summary>
    ''' <remarks>This method updates the basic graphics path for the element.</remarks>
    Protected Friend Sub UpdateBasePath()
        ' After deserialization the path is Nothing and is recreated here.
        If _basePath Is Nothing Then
            _basePath = New GraphicsPath()
        End If

        If _style = HandStyle.Regular Then
            ToRegular()
        ElseIf _style = HandStyle.Pointed Then
            ToPointed()
        End If

        ' Keeps the drawn path in step with the newly built outline.
        RotateHand()
    End Sub
#End Region

#Region "Private methods"
    ''' <summary>
    ''' Rotates the clock hand.
    ''' </summary>
    ''' <remarks>Rotates the hand's base path according to its current angle.</remarks>
    Private Sub RotateHand()
        If _basePath Is Nothing Then
            _basePath = New GraphicsPath()
        End If

        If _tMatrix Is Nothing Then
            _tMatrix = New Matrix()
        End If

        If _shiftPath Is Nothing Then
            _shiftPath = New GraphicsPath()
        End If
        ' Cleared every time, so an empty base path also leaves the drawn path empty.
        _shiftPath.Reset()

        ' The base path is copied into the drawn path and only the copy is transformed, so
        ' _basePath always stays unrotated. Rotation is around PivotalPoint by Angle.
        If _basePath.PointCount > 0 Then
            'reset the matrix
            _tMatrix.Reset()

            'rotate the path
            _tMatrix.RotateAt(Me.Angle, Me.PivotalPoint)

            'unite path
            _shiftPath.AddPath(_basePath, False)

            'tranform path
            _shiftPath.Transform(_tMatrix)

        End If
    End Sub

    ''' <summary>
    ''' Releases the resources used by this instance of the <see cref="Hand" />.
    ''' </summary>
    ''' <param name="disposing">True/False</param>
    ''' <remarks>Releases the path objects held by this instance
    ''' and then invokes the base disposer.</remarks>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call disposes the paths. The base Dispose still runs on every call
        ' and has its own guard, and it also disposes Tag.
        If Not Me._disposedValue Then
            If disposing Then
                'Finalize path objects held by this object
                If _basePath IsNot Nothing Then _basePath.Dispose()
                If _tMatrix IsNot Nothing Then _tMatrix.Dispose()
                If _shiftPath IsNot Nothing Then _shiftPath.Dispose()
            End If
        End If
        Me._disposedValue = True


        'Invoke the base disposer
        MyBase.Dispose(disposing)
    End Sub
#End Region


#Region "Event handlers"
    ''' <summary>
    ''' The original arguments are passed on, so listeners see the inner property's name, not
    ''' "PaintAttributes".
    ''' </summary>
    Private Sub _paintAttributes_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _paintAttributes.PropertyChanged
        OnPropertyChanged(e)
    End Sub
    ''' <summary>
    ''' Occurs when a property value of the hand element is changed.
    ''' </summary>
    ''' <param name="e">A <see cref="System.ComponentModel.PropertyChangedEventArgs" /> that contains the event data.</param>
    ''' <remarks>If one of the properties that affects the base path (relative radius, clock radius)
    ''' is changed, this method updates the base path.</remarks>
    Protected Overrides Sub OnPropertyChanged(ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' Width, TailRelativeRadius and Style rebuild the outline in their own setters. The
        ' two radii are handled here, before the base raises the event, so listeners see the
        ' updated path.
        If e.PropertyName = "RelativeRadius" OrElse e.PropertyName = "ClockRadius" Then
            UpdateBasePath()
        End If

        MyBase.OnPropertyChanged(e)
    End Sub
#End Region

#Region "ToRegular"
    ''' <summary>
    ''' Creates a regular type hand.
    ''' </summary>
    Private Sub ToRegular()
        If _basePath Is Nothing Then
            _basePath = New GraphicsPath()
        End If

        ' A zero width or a zero prime length leaves the outline empty.
        _basePath.Reset()

        If _width <> 0.0F AndAlso Me.PrimeLength <> 0.0F Then

            Dim p1 As PointF = Me.PivotalPoint
            ' The tip lies above the pivot because y grows downward. With a pivot of (99.5,
            ' 99.5), a prime length of 80 and a tail of 16, the line runs from (99.5, 19.5) to
            ' (99.5, 115.5).
            Dim p2 As PointF = New PointF(p1.X, p1.Y - Me.PrimeLength)
            Dim p3 As PointF = New PointF(p1.X, p1.Y + Me.TailLength)

            _basePath.AddLine(p2, p3)
            ' Widening with a pen of the hand's width turns the line into a filled outline
            ' _width pixels across. Only the pen's width matters, not its colour.
            If _width > 1.0F Then
                'Widen...
                Using widenPen As Pen = New Pen(Color.Transparent, _width)
                    _basePath.Widen(widenPen)
                End Using
            End If
            ' Closes the figures so that FillPath and DrawPath treat the outline as a closed
            ' shape.
            _basePath.CloseAllFigures()

        End If

    End Sub
#End Region

End Class
#End Region
