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
''' Serializable allows binary copies. The converter shows the border as an expandable group in the
''' grid.
''' </summary>
<System.Serializable(),
TypeConverterAttribute(GetType(BorderConverters.BorderPropertiesConverter))>
Public Class Border
  Inherits BaseProperties

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    Public Sub New()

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

    End Sub

    ''' <summary>
    ''' Inside Border, this property's name hides the Gradient type, so code in this class must
    ''' qualify the type to use it.
    ''' </summary>
    <NotifyParentProperty(true)>
    <Description("Enable or disable the Shape Gradient Border.")>
    <Browsable(true)>
    Public Property Gradient() As Boolean
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    <Browsable(true) _
     , DisplayName("Dash Style") _
     , Description("The Border Dash Style.") _
     , NotifyParentProperty(true)>
    Public Property DashStyle() As DashStyle
        Get

        End Get
        Set(ByVal value As DashStyle)

        End Set
    End Property

    <Description("The Border Style."),
    Browsable(true),
    NotifyParentProperty(true)>
    Public Property Style() As Border3DStyle
        Get

        End Get
        Set(ByVal value As Border3DStyle)

        End Set
    End Property

    ''' <summary>
    ''' Integer here, while the constructors take thickness as Short, which holds up to 32767.
    ''' </summary>
    <NotifyParentProperty(true),
    Browsable(true),
    Description("The Border Width.")>
    Public Property Width() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Left out of XML. ColorString carries the saved value, so the two must describe the same
    ''' color.
    ''' </summary>
    <Browsable(true),
    Description("The Border Color."),
    XmlIgnore,
    NotifyParentProperty(true)> _
    Public Property Color() As Color
        Get

        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid but still written by XmlSerializer, because it is a public read/write
    ''' property.
    ''' </summary>
    <Browsable(false)> _
    Public Property ColorString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Left out of XML like Color. StartColorString below is its saved form.
    ''' </summary>
    <Browsable(true),
    DisplayName("Start Color"),
    Description("The Start Color of the Border Gradient."),
    XmlIgnore,
    NotifyParentProperty(true)>
    Public Property StartColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    <Browsable(false)>
    Public Property StartColorString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Left out of XML. EndColorString below is its saved form.
    ''' </summary>
    <Browsable(true),
    NotifyParentProperty(true),
    XmlIgnore,
    Description("The End Color of the Border Gradient."),
    DisplayName("End Color")>
    Public Property EndColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    <Browsable(false)>
    Public Property EndColorString() As String
        Get

        End Get
        Set(ByVal value As String)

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

        End Get
        Set(ByVal value As LinearGradientMode)

        End Set
    End Property

    ''' <summary>
    ''' Occurs whenever this object changes.  
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

End Class

End Namespace

Namespace Global.BorderConverters

''' <summary>
''' Named by the Border class attribute. As an ExpandableObjectConverter it lists the border
''' settings as sub-items in the grid.
''' </summary>
Friend Class BorderPropertiesConverter: Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(e As ITypeDescriptorContext, p As Type) As Boolean
        Return true
    End Function

    Public Overrides Function CanConvertTo(e As ITypeDescriptorContext, p As Type) As Boolean
        Return true
    End Function

    Public Overrides Function ConvertFrom(e As ITypeDescriptorContext, p As Globalization.CultureInfo, s As Object) As Object
        return nothing
    End Function

    Public Overrides Function ConvertTo(e As ITypeDescriptorContext, p As Globalization.CultureInfo, s As Object, x As Type) As Object
        return nothing
    End Function

End Class

End Namespace
