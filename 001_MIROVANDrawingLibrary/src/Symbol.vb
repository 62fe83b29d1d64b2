Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' An hour figure on the clock face, centred at Angle degrees (90 at the top, counter-clockwise)
''' on the element's radius and moved by Offset. Without its own Text it shows its hour: Index 0
''' is 12, Index 3 is 3 (or III in the Classic style).
''' </summary>
<Serializable(), TypeConverter(GetType(SymbolConverter)), DefaultProperty("Text")> _
Public Class Symbol
    Inherits ClockElement

    Private Shared ReadOnly RomanHours() As String = {"XII", "I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI"}

    Private _text As String
    Private _font As Font
    Private _offset As Point
    Private ReadOnly _index As Integer
    Private _upright As Boolean
    Private _style As SymbolStyle
    Private _rendering As TextRenderingHint

    Public Sub New(ByVal name As String, ByVal clockRadius As Single, ByVal relativeRadius As Single, ByVal angle As Integer, ByVal index As Integer, ByVal offset As Point)
        Me.New(name, angle, String.Empty, New Font("Arial", 9.75F, FontStyle.Bold), Color.Black, offset, index, True, True, _
               SymbolStyle.Numeric, clockRadius, relativeRadius, TextRenderingHint.AntiAlias, Nothing)
    End Sub

    Public Sub New(ByVal name As String, ByVal angle As Single, ByVal text As String, ByVal font As Font, ByVal col As Color, _
                   ByVal offset As Point, ByVal index As Integer, ByVal visible As Boolean, ByVal upright As Boolean, _
                   ByVal style As SymbolStyle, ByVal clockRadius As Single, ByVal relativeRadius As Single, _
                   ByVal rendering As TextRenderingHint, ByVal tag As Object)
        MyBase.New(name, angle, col, visible, relativeRadius, clockRadius, tag)
        _text = text
        _font = font
        _offset = offset
        _index = index
        _upright = upright
        _style = style
        _rendering = rendering
    End Sub

    <Category("Appearance"), DefaultValue(""), Description("Indicates the element's text; empty shows the hour.")> _
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            If _text <> value Then
                _text = value
                OnPropertyChanged(New PropertyChangedEventArgs("Text"))
            End If
        End Set
    End Property

    <Category("Appearance"), Description("Indicates the element's font.")> _
    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
            OnPropertyChanged(New PropertyChangedEventArgs("Font"))
        End Set
    End Property

    <Category("Layout"), Description("Indicates the element's offset from its place on the face.")> _
    Public Property Offset() As Point
        Get
            Return _offset
        End Get
        Set(ByVal value As Point)
            If _offset <> value Then
                _offset = value
                OnPropertyChanged(New PropertyChangedEventArgs("Offset"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The hour position, 0 (twelve o'clock) to 11.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Index() As Integer
        Get
            Return _index
        End Get
    End Property

    <Category("Appearance"), DefaultValue(True), Description("Indicates whether the element is printed in vertical position.")> _
    Public Property Upright() As Boolean
        Get
            Return _upright
        End Get
        Set(ByVal value As Boolean)
            If _upright <> value Then
                _upright = value
                OnPropertyChanged(New PropertyChangedEventArgs("Upright"))
            End If
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(SymbolStyle), "Numeric"), Description("Indicates the element's style.")> _
    Public Property Style() As SymbolStyle
        Get
            Return _style
        End Get
        Set(ByVal value As SymbolStyle)
            If _style <> value Then
                _style = value
                OnPropertyChanged(New PropertyChangedEventArgs("Style"))
            End If
        End Set
    End Property

    <Category("Appearance"), Description("Indicates the element's rendering mode.")> _
    Public Property Rendering() As TextRenderingHint
        Get
            Return _rendering
        End Get
        Set(ByVal value As TextRenderingHint)
            If _rendering <> value Then
                _rendering = value
                OnPropertyChanged(New PropertyChangedEventArgs("Rendering"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The text shown: Text when set, else the hour in the chosen style.
    ''' </summary>
    Private Function DisplayText() As String
        If Not String.IsNullOrEmpty(_text) Then Return _text
        Dim hour As Integer = ((_index Mod 12) + 12) Mod 12
        If _style = SymbolStyle.Classic Then Return RomanHours(hour)
        Return If(hour = 0, 12, hour).ToString()
    End Function

    Friend Overrides Sub Paint(ByVal e As PaintEventArgs)
        If Not Visible OrElse _font Is Nothing Then Return
        Using ce As New ClockPaintEventArgs(e.Graphics, e.ClipRectangle)
            OnElementPainting(ce)
            Dim g As Graphics = ce.Graphics
            Dim state As GraphicsState = g.Save()
            g.TextRenderingHint = _rendering
            Dim place As PointF = ClockCtl.GetPoint(PivotalPoint, Angle * Math.PI / 180, Radius)
            place = New PointF(place.X + _offset.X, place.Y + _offset.Y)
            Dim text As String = DisplayText()
            Dim size As SizeF = g.MeasureString(text, _font)
            If Not _upright Then
                ' The figure is turned to follow the rim: upright at the top, sideways at three.
                g.TranslateTransform(place.X, place.Y)
                g.RotateTransform(90 - Angle)
                g.TranslateTransform(-place.X, -place.Y)
            End If
            Dim b As Brush = If(ce.Brush, New SolidBrush(Color))
            g.DrawString(text, _font, b, place.X - size.Width / 2, place.Y - size.Height / 2)
            If ce.Brush Is Nothing Then b.Dispose()
            g.Restore(state)
        End Using
        OnElementPainted(e)
    End Sub

End Class
