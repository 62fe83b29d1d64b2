' Describes one band of a gauge: a value span from StartValue to EndValue, drawn between an inner
' and an outer radius, with a color or gradient and an enabled flag. The properties only store
' values; nothing here draws or validates them. Color is marked XmlIgnore and is saved through the
' hidden HTMLColor string, which shares the r_Color field. Attributes group the properties into
' Range, Style, Values and Radius categories in a property grid. The shared type converter makes a
' range expandable there.
Imports System.Drawing
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace EnhControls
''' <summary>
''' Gauge, Range Class
''' </summary>
<Serializable()> _
<XmlType(TypeName:="GaugeRange")> _
<XmlRoot("GaugeRange")> _
<TypeConverter(GetType(GaugePropertiesConverter))> Public Class GaugeRange

    ''' <summary>
    ''' Empty Construstor
    ''' </summary>
    Public Sub New()
    End Sub

    Private r_Name As String
    ''' <summary>
    ''' Name of Range
    ''' </summary>
    <Category("Range"), _
    Description("The Name of the Range."), _
    DisplayName("Name")> Public Property Name As String
        Get
            Return r_Name
        End Get
        Set(ByVal value As String)
            r_Name = value
        End Set
    End Property

    ''' <summary>
    ''' A newly created range has Enabled True without any setter call.
    ''' </summary>
    Private r_Enabled As Boolean = True
    ''' <summary>
    ''' Enabled
    ''' </summary>
    <Browsable(True), Category("Range"), _
    Description("Enables or Disables the Range.")> Public Property Enabled As Boolean
        Get
            Return r_Enabled
        End Get
        Set(ByVal value As Boolean)
            r_Enabled = value
        End Set
    End Property

    Private r_Color As Color
    ''' <summary>
    ''' Range Color
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(True), _
    Category("Style"), _
    Description("The Color of the Range.")> Public Property Color As Color
        Get
            Return r_Color
        End Get
        Set(ByVal value As Color)
            r_Color = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any value and never compares it with r_EndValue; the start-below-end rule
    ''' appears only in the Description text, so callers must keep it.
    ''' </summary>
    Private r_StartValue As Single = 0.0
    ''' <summary>
    ''' Start Value
    ''' </summary>
    <Browsable(True), _
    Category("Values"), _
    Description("The Start Value of the Range, must be less than End Value."), _
    DisplayName("Start")> Public Property StartValue As Single
        Get
            Return r_StartValue
        End Get
        Set(ByVal value As Single)
            r_StartValue = value
        End Set
    End Property

    ''' <summary>
    ''' Both ends default to 0, so a new range covers an empty span until EndValue is set above
    ''' StartValue.
    ''' </summary>
    Private r_EndValue As Single = 0.0
    ''' <summary>
    ''' End Value
    ''' </summary>
    <Browsable(True), _
    Category("Values"), _
    Description("The End Value of the Range. Must be greater than Start Value."), _
    DisplayName("End")> Public Property EndValue As Single
        Get
            Return r_EndValue
        End Get
        Set(ByVal value As Single)
            r_EndValue = value
        End Set
    End Property

    ''' <summary>
    ''' Radii are whole numbers defaulting to 0, and neither setter compares the inner radius with
    ''' the outer one.
    ''' </summary>
    Private r_InnerRadius As Integer = 0
    ''' <summary>
    ''' Inner Radius 
    ''' </summary>
    <Browsable(True), _
    Category("Radius"), _
    DisplayName("Inner"), _
    Description("The Inner Radius of the Range.")> Public Property InnerRadius As Integer
        Get
            Return r_InnerRadius
        End Get
        Set(ByVal value As Integer)
            r_InnerRadius = value
        End Set
    End Property

    Private r_OuterRadius As Integer = 0
    ''' <summary>
    ''' Outer Radius
    ''' </summary>
    <Browsable(True), _
    Category("Radius"), _
    DisplayName("Outer"), _
    Description("The Outer Radius of the Range.")> Public Property OuterRadius As Integer
        Get
            Return r_OuterRadius
        End Get
        Set(ByVal value As Integer)
            r_OuterRadius = value
        End Set
    End Property

    ''' <summary>
    ''' HTML Color
    ''' </summary>
    <Browsable(False)> Public Property HTMLColor As String
        Get
            ' Same HTML round trip as the caption color: known colors by name, others as #RRGGBB,
            ' with FromHtml parsing either form back into r_Color.
            Return ColorTranslator.ToHtml(r_Color)
        End Get
        Set(ByVal value As String)
            r_Color = ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike Color, this property carries no XmlIgnore, so it is not excluded from XML
    ''' serialization.
    ''' </summary>
    Private r_Gradient As Gradient
    ''' <summary>
    ''' Gradient for the range
    ''' </summary>
    <Category("Range"), _
    Description("The Gradient of the Range."), _
    DisplayName("Gradient")> Public Property Gradient As Gradient
        Get
            Return r_Gradient
        End Get
        Set(ByVal value As Gradient)
            r_Gradient = value
        End Set
    End Property

End Class
End Namespace
