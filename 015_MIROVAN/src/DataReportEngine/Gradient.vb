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
''' Serializable allows binary copies of the object. The converter makes the property grid show it
''' as an expandable group of the properties below.
''' </summary>
<System.Serializable(),
TypeConverterAttribute(GetType(GradientConverters.GradientPropertiesConverter))>
Public Class Gradient
  Inherits BaseProperties

    ''' <summary>
    ''' Class Constructors
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="startColor">Gradient Start Color</param>
    ''' <param name="EndColor">Gradient End Color</param>
    ''' <param name="style">Gradient Style</param>
    Public Sub New(ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal style As LinearGradientMode)

    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="hasgradient">Shape Gradient</param>
    ''' <param name="startColor">Shape Start Color</param>
    ''' <param name="EndColor">Shape End Color</param>
    ''' <param name="style">Shape Gradient Style</param>
    Public Sub New(ByVal hasgradient As Boolean, ByVal startColor As System.Drawing.Color, ByVal EndColor As System.Drawing.Color, ByVal style As LinearGradientMode)

    End Sub

    ''' <summary>
    ''' XmlSerializer cannot store a Color, so this is left out of XML. StartColorString is the
    ''' saved form, and the two must describe the same value.
    ''' </summary>
    <XmlIgnore(),
    Browsable(true),
    DisplayName("Start Color"),
    NotifyParentProperty(true),
    Description("The Start Color of the Shape Gradient.")>
    Public Property StartColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid but still written by XmlSerializer, because it is a public read/write
    ''' property.
    ''' </summary>
    <Browsable(false)>
    Public Property StartColorString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' The grid text gives the range of this value as 0 to 1.
    ''' </summary>
    <Category("Gradient Brush"),
    System.ComponentModel.Description("The Linear Gradient Brush End Color Position [0..1])"),
    DisplayName("End Color Position")>
    Public Property EndColorPosition() As Single
        Get

        End Get
        Set(ByVal value As Single)

        End Set
    End Property

    <Browsable(true),
    DisplayName("End Color"),
    XmlIgnore(),
    NotifyParentProperty(true),
    Description("The End Color of the Shape Gradient.")>
    Public Property EndColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Without NotifyParentProperty, editing this does not refresh the parent row in the grid as
    ''' the color and style properties do. It is also Overridable, unlike EndAlpha.
    ''' </summary>
    <System.ComponentModel.Description("The Linear Gradient Brush Color Trasparency"),
    Category("Gradient Brush")>
    Public Overridable Property Alpha() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    <System.ComponentModel.Description("The Linear Gradient Brush End Color Trasparency"),
    Category("Gradient Brush"),
    DisplayName("End Alpha")>
    Public Property EndAlpha() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid. This is the XML form of EndColor and must stay in step with it.
    ''' </summary>
    <Browsable(false)>
    Public Property EndColorString() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer omits Style when it equals Horizontal, so loading keeps the value the
    ''' parameterless constructor set. Changing this default changes how saved files load.
    ''' </summary>
    <Browsable(true),
    DefaultValue(LinearGradientMode.Horizontal),
    NotifyParentProperty(true),
    Description("The Style of the Shape Gradient.")>
    Public Property Style() As System.Drawing.Drawing2D.LinearGradientMode
        Get

        End Get
        Set(ByVal value As System.Drawing.Drawing2D.LinearGradientMode)

        End Set
    End Property

    ''' <summary>
    ''' Occurs whenever this object changes.  
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    Public Sub OnChanged()

    End Sub

End Class

End Namespace

Namespace Global.ShapePropertyConverters

''' <summary>
''' An ExpandableObjectConverter lists an object's public properties as sub-items in the property
''' grid.
''' </summary>
Friend Class ShapePropertiesConverter: Inherits ExpandableObjectConverter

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

Namespace Global.GradientConverters

''' <summary>
''' Named by the Gradient class attribute, so it controls how every Gradient appears in the grid.
''' </summary>
Friend Class GradientPropertiesConverter: Inherits ExpandableObjectConverter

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
