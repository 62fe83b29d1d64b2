' Describes how a report shape is filled: a linear gradient from a start colour to an end colour,
' each with its own alpha, along a LinearGradientMode, with an optional point where the end colour
' is fully reached. Every setter stores its value and then calls OnChanged, which raises
' PropertyChanged, so listeners hear of each edit. Colours are persisted through hidden HTML-form
' string twins. BrushE turns the settings into a brush at draw time. A caller's enabled hatch wins
' over the gradient, and the caller's solid brush is the fallback.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing
Imports System.ComponentModel.Design.Serialization
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

Namespace DataReportEngine

<System.Serializable(),
TypeConverterAttribute(GetType(GradientConverters.GradientPropertiesConverter))>
Public Class Gradient
  Inherits BaseProperties

    Private m_StartColor As Color
    Private m_EndColor As Color
    ''' <summary>
    ''' A value of 1.0 means the end colour is reached only at the far edge, which BrushE treats as
    ''' needing no Blend.
    ''' </summary>
    Private m_EndColorPosition As Single = 1.0F
    ''' <summary>
    ''' Both alphas default to 255, fully opaque, and Color.FromArgb in BrushE needs each to lie
    ''' between 0 and 255.
    ''' </summary>
    Private m_Alpha As Integer = 255
    Private m_EndAlpha As Integer = 255
    Private m_Style As LinearGradientMode = LinearGradientMode.Horizontal

    ''' <summary>
    ''' Class Constructors
    ''' </summary>
    Public Sub New()
        ' A new Gradient starts disabled, so BrushE returns the solid brush unless a hatch is
        ' enabled.
        MyBase.Enabled = False
    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="startColor">Gradient Start Color</param>
    ''' <param name="EndColor">Gradient End Color</param>
    ''' <param name="style">Gradient Style</param>
    Public Sub New(ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal style As LinearGradientMode)
        ' Fields are written directly, so construction raises no PropertyChanged; Enabled, the
        ' alphas and the end position keep their prior values.
        m_StartColor = startColor
        m_EndColor = EndColor
        m_Style = style
    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="hasgradient">Shape Gradient</param>
    ''' <param name="startColor">Shape Start Color</param>
    ''' <param name="EndColor">Shape End Color</param>
    ''' <param name="style">Shape Gradient Style</param>
    Public Sub New(ByVal hasgradient As Boolean, ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal style As LinearGradientMode)
        Me.New(startColor, EndColor, style)
        ' Enabled is set after chaining, so hasgradient is the final word.
        MyBase.Enabled = hasgradient
    End Sub

    <XmlIgnore(),
    Browsable(true),
    DisplayName("Start Color"),
    NotifyParentProperty(true),
    Description("The Start Color of the Shape Gradient.")>
    Public Property StartColor() As System.Drawing.Color
        Get
            Return m_StartColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_StartColor = value
            ' The event is raised after the store, so a handler reading StartColor sees the new
            ' value.
            OnChanged()
        End Set
    End Property

    <Browsable(false)>
    Public Property StartColorString() As String
        Get
            Return ColorTranslator.ToHtml(m_StartColor)
        End Get
        Set(ByVal value As String)
            ' The HTML form drops alpha, which BrushE does not need, because it takes transparency
            ' from Alpha and EndAlpha instead.
            m_StartColor = ColorTranslator.FromHtml(value)
            OnChanged()
        End Set
    End Property

    <Category("Gradient Brush"),
    System.ComponentModel.Description("The Linear Gradient Brush End Color Position [0..1])"),
    DisplayName("End Color Position")>
    Public Property EndColorPosition() As Single
        Get
            Return m_EndColorPosition
        End Get
        Set(ByVal value As Single)
            ' The value is not clamped; BrushE applies a Blend only for values strictly between 0
            ' and 1 and otherwise spans the whole rectangle.
            m_EndColorPosition = value
            OnChanged()
        End Set
    End Property

    <Browsable(true),
    DisplayName("End Color"),
    XmlIgnore(),
    NotifyParentProperty(true),
    Description("The End Color of the Shape Gradient.")>
    Public Property EndColor() As System.Drawing.Color
        Get
            Return m_EndColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_EndColor = value
            OnChanged()
        End Set
    End Property

    <System.ComponentModel.Description("The Linear Gradient Brush Color Trasparency"),
    Category("Gradient Brush")>
    Public Overridable Property Alpha() As Integer
        Get
            Return m_Alpha
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored here; outside 0 to 255, Color.FromArgb in BrushE throws when
            ' the gradient brush is built.
            m_Alpha = value
            OnChanged()
        End Set
    End Property

    <System.ComponentModel.Description("The Linear Gradient Brush End Color Trasparency"),
    Category("Gradient Brush"),
    DisplayName("End Alpha")>
    Public Property EndAlpha() As Integer
        Get
            Return m_EndAlpha
        End Get
        Set(ByVal value As Integer)
            m_EndAlpha = value
            OnChanged()
        End Set
    End Property

    <Browsable(false)>
    Public Property EndColorString() As String
        Get
            Return ColorTranslator.ToHtml(m_EndColor)
        End Get
        Set(ByVal value As String)
            m_EndColor = ColorTranslator.FromHtml(value)
            OnChanged()
        End Set
    End Property

    <Browsable(true),
    DefaultValue(LinearGradientMode.Horizontal),
    NotifyParentProperty(true),
    Description("The Style of the Shape Gradient.")>
    Public Property Style() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            Return m_Style
        End Get
        Set(ByVal value As System.Drawing.Drawing2D.LinearGradientMode)
            m_Style = value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Occurs whenever this object changes.  
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    Public Sub OnChanged()
        ' By convention, an empty property name tells listeners that any or all of the sender's
        ' properties may have changed.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(String.Empty))
    End Sub

    ''' <summary>
    ''' The brush a shape is filled with: the hatch when it is enabled, else this gradient from the
    ''' start to the end colour (each with its alpha) across the rectangle when it is enabled, else
    ''' the solid brush given. The shadow is drawn apart from the fill, so it does not change the
    ''' brush.
    ''' </summary>
    Public Function BrushE(ByVal hatch As Hatch, ByVal rect As Rectangle, ByVal shadow As Shadow, ByVal solid As Brush) As Brush
        If hatch IsNot Nothing AndAlso hatch.Enabled Then
            ' Each call builds a new hatch or gradient brush that the caller must dispose, but the
            ' fallback at the end returns the caller's own solid brush.
            Return New HatchBrush(hatch.Style, hatch.PenColor, hatch.BackColor)
        End If
        ' LinearGradientBrush rejects a rectangle of zero width or height, so an empty rect falls
        ' through to the solid brush even when the gradient is enabled.
        If Me.Enabled AndAlso rect.Width > 0 AndAlso rect.Height > 0 Then
            ' FromArgb keeps only the RGB of each colour and takes alpha from m_Alpha and
            ' m_EndAlpha; for example, Alpha 128 with Red gives half-transparent red.
            Dim brush As New LinearGradientBrush(rect, Color.FromArgb(m_Alpha, m_StartColor), Color.FromArgb(m_EndAlpha, m_EndColor), m_Style)
            If m_EndColorPosition > 0.0F AndAlso m_EndColorPosition < 1.0F Then
                ' The end colour is reached at EndColorPosition and held to the far edge.
                Dim blend As New Blend(3)
                ' Factors give the share of the end colour at each position: with 0.25 on a rect
                ' 200 wide in Horizontal mode, the colour runs from start at x 0 to full end
                ' colour at x 50.
                blend.Positions = New Single() {0.0F, m_EndColorPosition, 1.0F}
                blend.Factors = New Single() {0.0F, 1.0F, 1.0F}
                brush.Blend = blend
            End If
            Return brush
        End If
        Return solid
    End Function

End Class

End Namespace

Namespace Global.ShapePropertyConverters

''' <summary>
''' This expandable converter reports every source and destination type as convertible.
''' </summary>
Friend Class ShapePropertiesConverter: Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
        Return true
    End Function

    Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
        Return true
    End Function

    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
        return nothing
    End Function

    Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
        return nothing
    End Function

End Class

End Namespace

Namespace Global.GradientConverters

''' <summary>
''' Attached to Gradient, so a property grid shows its properties as child rows; every conversion is
''' reported as possible.
''' </summary>
Friend Class GradientPropertiesConverter: Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
        Return true
    End Function

    Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
        Return true
    End Function

    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
        return nothing
    End Function

    Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
        return nothing
    End Function

End Class

End Namespace
