Imports System.ComponentModel

''' <summary>
''' Carries what a custom-styled clock element (Hand style Customize, Marker style Custom) needs
''' to be drawn from an image: the element's paint attributes, the paint arguments, the hand's
''' value and the clock centre. The image, its scale and its offset are set by whoever supplies
''' the custom image; with no image the element draws nothing.
''' </summary>
Public Class ElementImageEventArgs
    Inherits EventArgs

    Private ReadOnly _paintAttributes As PaintAttributes
    Private ReadOnly _paintEventArgs As PaintEventArgs
    Private ReadOnly _value As Integer
    Private ReadOnly _clockCenter As PointF
    Private _customElementImageSource As Image
    Private _scale As Single = 1.0F
    Private _aspectRatio As Single

    Public Sub New(ByVal paintAttributes As PaintAttributes, ByVal e As PaintEventArgs, ByVal clockCenter As PointF)
        Me.New(paintAttributes, e, 0, clockCenter)
    End Sub

    Public Sub New(ByVal paintAttributes As PaintAttributes, ByVal e As PaintEventArgs, ByVal value As Integer, ByVal clockCenter As PointF)
        _paintAttributes = paintAttributes
        _paintEventArgs = e
        _value = value
        _clockCenter = clockCenter
    End Sub

    Public ReadOnly Property PaintAttributes As PaintAttributes
        Get
            Return _paintAttributes
        End Get
    End Property

    Public ReadOnly Property PaintEventArgs As PaintEventArgs
        Get
            Return _paintEventArgs
        End Get
    End Property

    Public ReadOnly Property Value As Integer
        Get
            Return _value
        End Get
    End Property

    Public ReadOnly Property ClockCenter As PointF
        Get
            Return _clockCenter
        End Get
    End Property

    ''' <summary>The image the element is drawn from; Nothing draws nothing.</summary>
    Public Property CustomElementImageSource As Image
        Get
            Return _customElementImageSource
        End Get
        Set(ByVal value As Image)
            _customElementImageSource = value
        End Set
    End Property

    ''' <summary>Factor applied to the image's size; 1 draws it at its own size.</summary>
    Public Property Scale As Single
        Get
            Return _scale
        End Get
        Set(ByVal value As Single)
            _scale = value
        End Set
    End Property

    ''' <summary>Offset added to the drawing point on both axes.</summary>
    Public Property AspectRatio As Single
        Get
            Return _aspectRatio
        End Get
        Set(ByVal value As Single)
            _aspectRatio = value
        End Set
    End Property

End Class

''' <summary>
''' The property-grid converter named on Marker: a marker expands like every other clock element.
''' </summary>
Public Class MarkerConverter
    Inherits ElementConverter
End Class
