' Describes one colored band on a gauge scale: the value span from StartValue to EndValue, the
' ring between InnerRadius and OuterRadius, a color, a Gradient and an Enabled flag. Like
' GaugeCaption, it appears as an expandable object in a property grid and is written to XML as
' GaugeRange, with the color stored as an HTML string. The shared constructor checks the license
' before the type is first used.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization

<TypeConverter(GetType(GaugePropertiesConverter)), Serializable(), LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), XmlRoot("GaugeRange"), XmlType("GaugeRange")> Public Class GaugeRange
    Private Name_ As String
    Private Color_ As Color
    Private HTMLColor_ As String
    ''' <summary>
    ''' Starts as True, so a new range reports itself enabled until Enabled is set to False. The XML
    ''' serializer overwrites this value when it reads a stored element.
    ''' </summary>
    Private Enabled_ As Boolean = True
    Private StartValue_ As Single
    Private EndValue_ As Single
    Private InnerRadius_ As Integer
    Private OuterRadius_ As Integer
    Private Gradient_ As Gradient

    Shared Sub New()
        LicenseManager.Validate(GetType(GaugeRange))
    End Sub

    <Category("Range"), Description("The Name of the Range."), DisplayName("Name")> Public Property Name() As String
        Get
            Return Name_
        End Get
        Set(ByVal value As String)
            Name_ = value
        End Set
    End Property
    <Category("Range"), Browsable(True), Description("Enables or Disables the Range.")> Public Property Enabled() As Boolean
        Get
            Return Enabled_
        End Get
        Set(ByVal value As Boolean)
            Enabled_ = value
        End Set
    End Property
    <Category("Style"), Browsable(True), Description("The Color of the Range."), XmlIgnore()> Public Property Color() As System.Drawing.Color
        Get
            Return Color_
        End Get
        Set(ByVal value As System.Drawing.Color)
            Color_ = value
        End Set
    End Property
    ''' <summary>
    ''' Accepts any Single. The setter does not compare it with EndValue, so keeping the start
    ''' before the end, as the description asks, is up to whoever sets both values.
    ''' </summary>
    <Category("Values"), Browsable(True), Description("The Start Value of the Range, must be less than End Value."), DisplayName("Start")> Public Property StartValue() As Single
        Get
            Return StartValue_
        End Get
        Set(ByVal value As Single)
            StartValue_ = value
        End Set
    End Property
    <Category("Values"), Browsable(True), Description("The End Value of the Range. Must be greater than Start Value."), DisplayName("End")> Public Property EndValue() As Single
        Get
            Return EndValue_
        End Get
        Set(ByVal value As Single)
            EndValue_ = value
        End Set
    End Property
    <Category("Radius"), Browsable(True), Description("The Inner Radius of the Range."), DisplayName("Inner")> Public Property InnerRadius() As Integer
        Get
            Return InnerRadius_
        End Get
        Set(ByVal value As Integer)
            InnerRadius_ = value
        End Set
    End Property
    <Category("Radius"), Browsable(True), Description("The Outer Radius of the Range."), DisplayName("Outer")> Public Property OuterRadius() As Integer
        Get
            Return OuterRadius_
        End Get
        Set(ByVal value As Integer)
            OuterRadius_ = value
        End Set
    End Property

    ''' <summary>
    ''' Used in XML in place of Color, which is marked XmlIgnore. Reading it returns the name of a
    ''' known color or a #RRGGBB string. Writing it parses that form back, and any alpha is dropped
    ''' along the way.
    ''' </summary>
    <Browsable(False)> Public Property HTMLColor() As String
        Get
            Return System.Drawing.ColorTranslator.ToHtml(Color_)
        End Get
        Set(ByVal value As String)
            Color_ = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
    End Property

    <Description("The Gradient of the Range."), DisplayName("Gradient"), Category("Range")> Public Property Gradient() As Gradient
        Get
            Return Gradient_
        End Get
        Set(ByVal value As Gradient)
            Gradient_ = value
        End Set
    End Property
End Class
