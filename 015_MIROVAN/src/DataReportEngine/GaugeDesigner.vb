' Defines two gauge settings objects that are edited in a property grid and stored as XML.
' GaugeCaption holds a caption's text, position, font and color. GaugeRange holds a colored value
' band with start and end values, inner and outer radii, a gradient and an enabled flag. Both
' attach GaugePropertiesConverter, which inherits ExpandableObjectConverter, so the grid shows
' their properties as expandable child rows. Font and Color are skipped by XML serialization.
' HTMLColor and FontString are plain string properties hidden from the grid, and this code never
' syncs them with Color or Font.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Windows.Forms
Imports System.Drawing
Namespace DataReportEngine
''' <summary>
''' XmlType and XmlRoot fix the element name at "GaugeCaption" whatever the class is called. The
''' TypeConverter attribute is what lets the grid expand a caption into its own properties.
''' </summary>
<System.Serializable, XmlType("GaugeCaption"), XmlRoot("GaugeCaption"), TypeConverter(GetType(GaugePropertiesConverter))> _
Public Class GaugeCaption

    Private _name_ As String
    ''' <summary>
    ''' Name and Text are plain stored strings. Nothing here requires a name to be set or unique.
    ''' </summary>
    <Description("The Name of the Caption."), Category("Caption"), DisplayName("Name")> Public Property Name As String
        Get
            Return _name_
        End Get
        Set(value As String)
            _name_ = value
        End Set
    End Property
    Private _text_ As String
    <Description("The Text Content of the Caption."), DisplayName("Text"), Category("Caption")> Public Property Text As String
        Get
            Return _text_
        End Get
        Set(value As String)
            _text_ = value
        End Set
    End Property

    ''' <summary>
    ''' Left and Top are stored as given, with no range check, so negative values are kept.
    ''' </summary>
    Private _left_ As Integer
    <Description("The Left Position of the Caption Text."), DisplayName("Left"), Category("Position")> Public Property Left As Integer
        Get
            Return _left_
        End Get
        Set(value As Integer)
            _left_ = value
        End Set
    End Property
    Private _top_ As Integer
    <Description("The Top Position of the Caption Text."), DisplayName("Top"), Category("Position")> Public Property Top As Integer
        Get
            Return _top_
        End Get
        Set(value As Integer)
            _top_ = value
        End Set
    End Property

    Private _font_ As Font
    ''' <summary>
    ''' XmlIgnore keeps XmlSerializer from writing the Font, so an XML round trip comes back with
    ''' Nothing here.
    ''' </summary>
    <Description("The Font of the Caption."), DisplayName("Font"), Category("Style"), XmlIgnore> Public Property Font As Font
        Get
            Return _font_
        End Get
        Set(value As Font)
            _font_ = value
        End Set
    End Property

    Private _color_ As Color

    ''' <summary>
    ''' Color is also left out of XML. After deserializing it holds the default empty Color value.
    ''' </summary>
    <Description("The Text Color."), DisplayName("Color"), Category("Style"), XmlIgnore> Public Property Color As Color
        Get
            Return _color_
        End Get
        Set(value As Color)
            _color_ = value
        End Set
    End Property
    ''' <summary>
    ''' These two strings are hidden from the grid but written to XML. Whatever a caller puts in
    ''' them is all that survives in place of Color and Font.
    ''' </summary>
    <Browsable(False)> Public Property HTMLColor As String
    <Browsable(False)> Public Property FontString As String
End Class

''' <summary>
''' Takes the same XML naming and expandable-converter setup as GaugeCaption.
''' </summary>
<System.Serializable, XmlType("GaugeRange"), XmlRoot("GaugeRange"), TypeConverter(GetType(GaugePropertiesConverter))> _
Public Class GaugeRange

    Private _name_ As String
    <Description("The Name of the Range."), Category("Range"), DisplayName("Name")> Public Property Name As String
        Get
            Return _name_
        End Get
        Set(value As String)
            _name_ = value
        End Set
    End Property

    ''' <summary>
    ''' The field starts as True, so a new range is enabled. A range read from XML that has no
    ''' Enabled element also stays enabled.
    ''' </summary>
    Private _enabled_ As Boolean = True
    <Description("Enables or Disables the Range."), Category("Range"), Browsable(True)> Public Property Enabled As Boolean
        Get
            Return _enabled_
        End Get
        Set(value As Boolean)
            _enabled_ = value
        End Set
    End Property

    Private _color_ As Color

    <Description("The Color of the Range."), Category("Style"), Browsable(True), XmlIgnore()> Public Property Color As Color
        Get
            Return _color_
        End Get
        Set(value As Color)
            _color_ = value
        End Set
    End Property

    Private _startvalue_ As Single
    ''' <summary>
    ''' The setter stores any Single. It never checks the described ordering against EndValue, so
    ''' keeping start below end is up to callers.
    ''' </summary>
    <Description("The Start Value of the Range, must be less than End Value."), DisplayName("Start"), Category("Values"), Browsable(True)> Public Property StartValue As Single
        Get
            Return _startvalue_
        End Get
        Set(value As Single)
            _startvalue_ = value
        End Set
    End Property
    Private _endvalue_ As Single
    <Description("The End Value of the Range. Must be greater than Start Value."), DisplayName("End"), Category("Values"), Browsable(True)> Public Property EndValue As Single
        Get
            Return _endvalue_
        End Get
        Set(value As Single)
            _endvalue_ = value
        End Set
    End Property

    Private _innerradius_ As Integer
    ''' <summary>
    ''' InnerRadius and OuterRadius are stored separately, with nothing checking one against the
    ''' other.
    ''' </summary>
    <Description("The Inner Radius of the Range."), DisplayName("Inner"), Category("Radius"), Browsable(True)> Public Property InnerRadius As Integer
        Get
            Return _innerradius_
        End Get
        Set(value As Integer)
            _innerradius_ = value
        End Set
    End Property


    Private _outerradius_ As Integer
    <Description("The Outer Radius of the Range."), DisplayName("Outer"), Category("Radius"), Browsable(True)> Public Property OuterRadius As Integer
        Get
            Return _outerradius_
        End Get
        Set(value As Integer)
            _outerradius_ = value
        End Set
    End Property

    <Browsable(False)> Public Property HTMLColor As String

    Private _gradient_ As Gradient
    <Description("The Gradient of the Range."), DisplayName("Gradient"), Category("Range")> Public Property Gradient As Gradient
        Get
            Return _gradient_
        End Get
        Set(value As Gradient)
            _gradient_ = value
        End Set
    End Property


End Class

''' <summary>
''' Expandable display comes from the base class. The four overrides below only change conversion to
''' and from other types.
''' </summary>
Public Class GaugePropertiesConverter
    Inherits ExpandableObjectConverter
    ''' <summary>
    ''' Reports every source type as convertible, whatever the context.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        'Always allow conversion to string 
        Return True
    End Function
    ''' <summary>
    ''' Any input value gives Nothing, so no range or caption is built from a typed value.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return Nothing
    End Function
    ''' <summary>
    ''' Any destination type, string included, gives Nothing, so this converter produces no text
    ''' form of the object.
    ''' </summary>
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return Nothing
    End Function
End Class
End Namespace
