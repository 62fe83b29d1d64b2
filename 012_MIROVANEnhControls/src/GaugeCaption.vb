' Holds the settings for one caption drawn on a gauge: its name, its text, its position, its font
' and its color. A property grid shows it as an expandable object through
' GaugePropertiesConverter. XML serialization writes it under the GaugeCaption element. Font and
' Color are kept out of XML, and the color is saved as an HTML string through HTMLColor.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization

<TypeConverter(GetType(GaugePropertiesConverter)), Serializable(), LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), XmlRoot("GaugeCaption"), XmlType("GaugeCaption")> Public Class GaugeCaption
    Private Name_ As String
    Private Color_ As Color
    Private Font_ As Font
    Private Text_ As String
    Private FontString_ As String
    Private Left_ As Integer
    Private Top_ As Integer

    ''' <summary>
    ''' Runs once, before the type is first used. LicenseManager.Validate throws if the license
    ''' provider refuses GaugeCaption, so no caption can be created without a valid license.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(GaugeCaption))
    End Sub

    <Category("Caption"), Description("The Name of the Caption."), DisplayName("Name")> Public Property Name() As String
        Get
            Return Name_
        End Get
        Set(ByVal value As String)
            Name_ = value
        End Set
    End Property
    <Category("Caption"), Description("The Text Content of the Caption."), DisplayName("Text")> Public Property Text() As String
        Get
            Return Text_
        End Get
        Set(ByVal value As String)
            Text_ = value
        End Set
    End Property
    <Category("Position"), Description("The Left Position of the Caption Text."), DisplayName("Left")> Public Property Left() As Integer
        Get
            Return Left_
        End Get
        Set(ByVal value As Integer)
            Left_ = value
        End Set
    End Property
    <Category("Position"), Description("The Top Position of the Caption Text."), DisplayName("Top")> Public Property Top() As Integer
        Get
            Return Top_
        End Get
        Set(ByVal value As Integer)
            Top_ = value
        End Set
    End Property
    <Category("Style"), Description("The Font of the Caption."), DisplayName("Font"), XmlIgnore()> Public Property Font() As Font
        Get
            Return Font_
        End Get
        Set(ByVal value As Font)
            Font_ = value
        End Set
    End Property
    <Category("Style"), Description("The Text Color."), DisplayName("Color"), XmlIgnore()> Public Property Color() As Color
        Get
            Return Color_
        End Get
        Set(ByVal value As Color)
            Color_ = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid, but the XML serializer reads and writes it in place of Color.
    ''' ToHtml gives the name of a known color or a #RRGGBB string, so the alpha channel is lost
    ''' when the caption is saved and loaded.
    ''' </summary>
    <Browsable(False)> Public Property HTMLColor() As String
        Get
            Return System.Drawing.ColorTranslator.ToHtml(Color_)
        End Get
        Set(ByVal value As String)
            Color_ = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' Not derived from Font_, and nothing in this class converts between the two, so setting one
    ''' leaves the other unchanged.
    ''' </summary>
    <Browsable(False)> Public Property FontString() As String
        Get
            Return FontString_
        End Get
        Set(ByVal value As String)
            FontString_ = value
        End Set
    End Property
End Class
