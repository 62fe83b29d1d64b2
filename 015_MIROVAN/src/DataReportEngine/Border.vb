' Holds the settings for drawing a report shape's outline: width, colour, dash pattern, 3D style
' and an optional two-colour gradient. Each setting lives in a private field behind a
' designer-annotated property. The Color-typed properties are hidden from XmlSerializer, so each
' colour is persisted through a hidden string twin that converts through ColorTranslator's HTML
' form. Of the constructors, only the parameterless and the flag-taking overloads set the
' inherited Enabled switch. Drawing code reads the read-only Base properties, where StyleDataBase
' combines Enabled with a positive width to decide whether an outline is drawn.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing
Imports System.ComponentModel.Design.Serialization
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

Namespace DataReportEngine

''' <summary>
''' The attached ExpandableObjectConverter subclass makes a property grid list a Border's public
''' properties as child rows under the owning property.
''' </summary>
<System.Serializable(),
TypeConverterAttribute(GetType(BorderConverters.BorderPropertiesConverter))>
Public Class Border
  Inherits BaseProperties

    ''' <summary>
    ''' No constructor assigns this field, so it stays False until the Gradient property is set.
    ''' </summary>
    Private m_Gradient As Boolean
    ''' <summary>
    ''' These initializers give a parameterless Border a solid, flat, black outline of width 1.
    ''' </summary>
    Private m_DashStyle As DashStyle = DashStyle.Solid
    Private m_Style As Border3DStyle = Border3DStyle.Flat
    Private m_Width As Integer = 1
    Private m_Color As Color = Color.Black
    ''' <summary>
    ''' The start and end colours have no initializer, so they hold the default Color structure
    ''' until a constructor or setter assigns them.
    ''' </summary>
    Private m_StartColor As Color
    Private m_EndColor As Color
    ''' <summary>
    ''' Matches the DefaultValue on GradientStyle, so a grid shows Horizontal as the unchanged
    ''' default.
    ''' </summary>
    Private m_GradientStyle As LinearGradientMode = LinearGradientMode.Horizontal

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    Public Sub New()
        ' A new Border starts disabled, so StyleDataBase is False and no outline is drawn until
        ' Enabled is turned on.
        MyBase.Enabled = False
    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="thickness">Border width</param>
    ''' <param name="color">Border Color</param>
    ''' <param name="hasdash">Has Border Dash</param>
    ''' <param name="dashstyle">Border Dash Style</param>
    ''' <param name="style">Border Style</param>
    Public Sub New(ByVal thickness As Short, ByVal color As System.Drawing.Color, ByVal hasdash As Boolean, ByVal dashstyle As DashStyle, ByVal style As Border3DStyle, ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal gradientStyle As LinearGradientMode)
        ' The Short thickness widens to Integer with no range check, so a zero or negative width
        ' is stored and later filtered by StyleDataBase.
        m_Width = thickness
        m_Color = color
        ' The dash style argument counts only when hasdash is True; for example, hasdash False
        ' with DashStyle.Dot stores Solid.
        m_DashStyle = If(hasdash, dashstyle, DashStyle.Solid)
        m_Style = style
        m_StartColor = startColor
        m_EndColor = EndColor
        ' This overload leaves Enabled and Gradient as they were, so Enabled is whatever
        ' BaseProperties gives it; the next overload sets it after chaining.
        m_GradientStyle = gradientStyle
    End Sub

    ''' <summary>
    ''' Class constructor
    ''' </summary>
    ''' <param name="hasborders">Has Border</param>
    ''' <param name="thickness">Border width</param>
    ''' <param name="color">Border Color</param>
    ''' <param name="hasdash">Has Border Dash</param>
    ''' <param name="dashstyle">Border Dash Style</param>
    ''' <param name="style">Border Style</param>
    Public Sub New(ByVal hasborders As Boolean, ByVal thickness As Short, ByVal color As System.Drawing.Color, ByVal hasdash As Boolean, ByVal dashstyle As DashStyle, ByVal style As Border3DStyle, ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal gradientStyle As LinearGradientMode)
        ' Chaining runs first so every field is filled, then Enabled is set last, so hasborders
        ' alone decides it.
        Me.New(thickness, color, hasdash, dashstyle, style, startColor, EndColor, gradientStyle)
        MyBase.Enabled = hasborders
    End Sub

    ''' <summary>
    ''' Like every setter in Border, this one only stores the value and raises no event;
    ''' NotifyParentProperty has a property grid refresh the owning property when it changes.
    ''' </summary>
    <NotifyParentProperty(true)>
    <Description("Enable or disable the Shape Gradient Border.")>
    <Browsable(true)>
    Public Property Gradient() As Boolean
        Get
            Return m_Gradient
        End Get
        Set(ByVal value As Boolean)
            m_Gradient = value
        End Set
    End Property

    <Browsable(true) _
     , DisplayName("Dash Style") _
     , Description("The Border Dash Style.") _
     , NotifyParentProperty(true)>
    Public Property DashStyle() As DashStyle
        Get
            Return m_DashStyle
        End Get
        Set(ByVal value As DashStyle)
            m_DashStyle = value
        End Set
    End Property

    <Description("The Border Style."),
    Browsable(true),
    NotifyParentProperty(true)>
    Public Property Style() As Border3DStyle
        Get
            Return m_Style
        End Get
        Set(ByVal value As Border3DStyle)
            m_Style = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted here; StyleDataBase treats zero or below as no outline.
    ''' </summary>
    <NotifyParentProperty(true),
    Browsable(true),
    Description("The Border Width.")>
    Public Property Width() As Integer
        Get
            Return m_Width
        End Get
        Set(ByVal value As Integer)
            m_Width = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from XmlSerializer, the colour is written and read through ColorString instead.
    ''' </summary>
    <Browsable(true),
    Description("The Border Color."),
    XmlIgnore,
    NotifyParentProperty(true)> _
    Public Property Color() As Color
        Get
            Return m_Color
        End Get
        Set(ByVal value As Color)
            m_Color = value
        End Set
    End Property

    <Browsable(false)> _
    Public Property ColorString() As String
        Get
            ' ToHtml gives a known colour's name or #RRGGBB and drops alpha: Color.Black gives
            ' Black, and FromArgb(128, 16, 32, 48) gives #102030, which FromHtml reads back as
            ' opaque.
            Return ColorTranslator.ToHtml(m_Color)
        End Get
        Set(ByVal value As String)
            ' Malformed text makes FromHtml throw before the assignment, leaving m_Color
            ' unchanged.
            m_Color = ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' Persisted through StartColorString, with the same alpha-dropping round trip as ColorString.
    ''' </summary>
    <Browsable(true),
    DisplayName("Start Color"),
    Description("The Start Color of the Border Gradient."),
    XmlIgnore,
    NotifyParentProperty(true)>
    Public Property StartColor() As System.Drawing.Color
        Get
            Return m_StartColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_StartColor = value
        End Set
    End Property

    <Browsable(false)>
    Public Property StartColorString() As String
        Get
            Return ColorTranslator.ToHtml(m_StartColor)
        End Get
        Set(ByVal value As String)
            m_StartColor = ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' Persisted through EndColorString, with the same round trip as ColorString.
    ''' </summary>
    <Browsable(true),
    NotifyParentProperty(true),
    XmlIgnore,
    Description("The End Color of the Border Gradient."),
    DisplayName("End Color")>
    Public Property EndColor() As System.Drawing.Color
        Get
            Return m_EndColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_EndColor = value
        End Set
    End Property

    <Browsable(false)>
    Public Property EndColorString() As String
        Get
            Return ColorTranslator.ToHtml(m_EndColor)
        End Get
        Set(ByVal value As String)
            m_EndColor = ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' The Gradient Border Style
    ''' </summary>
    <NotifyParentProperty(true),
    Browsable(true),
    Description("The Gradient Style for the Border."),
    DisplayName("Gradient Style"),
    DefaultValue(LinearGradientMode.Horizontal)>
    Public Property GradientStyle() As LinearGradientMode
        Get
            Return m_GradientStyle
        End Get
        Set(ByVal value As LinearGradientMode)
            m_GradientStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Occurs whenever this object changes.  
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    ''' <summary>
    ''' The colour the shape's outline is drawn in.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property ColorBase() As Color
        Get
            ' Returns the same field as Color, read-only and hidden from both the grid and XML.
            Return m_Color
        End Get
    End Property

    ''' <summary>
    ''' The width of the shape's outline.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property WidthBase() As Single
        Get
            ' Widens the Integer width to Single; for example, 3 becomes 3.0.
            Return m_Width
        End Get
    End Property

    ''' <summary>
    ''' Whether the shape's outline is drawn: the border is enabled and has a width.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public ReadOnly Property StyleDataBase() As Boolean
        Get
            ' Both conditions must hold: an enabled border of width 0 gives False, as does a
            ' disabled one of width 5.
            Return MyBase.Enabled AndAlso m_Width > 0
        End Get
    End Property

End Class

End Namespace

Namespace Global.BorderConverters

Friend Class BorderPropertiesConverter: Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
        ' String is rejected as a source, so a Border cannot be typed in as text; every other
        ' source type is reported as convertible.
        Return sourceType IsNot GetType(String)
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
