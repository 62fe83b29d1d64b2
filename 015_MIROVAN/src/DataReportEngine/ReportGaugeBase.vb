Imports System.Web
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.Report
Imports System.ComponentModel

Namespace DataReportEngine
''' <summary>
''' The Report Gauge Base Class.
''' </summary>
<Serializable()> _
<XmlRoot("ReportGaugeBase")> _
<XmlType(TypeName:="ReportGaugeBase")> _
<Editor(GetType(ReportGaugeBaseImageEditor), GetType(UITypeEditor))> _
Public Class ReportGaugeBase
    Inherits ReportGraphicsBase

#Region " Members "

    Private Const _GaugeConstant1 As Byte = 0
    Private Const _GaugeConstant2 As Byte = 5
    Private Const _GaugeConstant3 As Byte = 5

#Region " Captions "

    ''' <summary>
    ''' The Captions of the base.
    ''' </summary>
    Private _Captions As EngineCollectionBase(Of GaugeCaption)

#End Region

#Region " Ranges "

    ''' <summary>
    ''' The Gauge ranges.
    ''' </summary>
    Private _Ranges As EngineCollectionBase(Of GaugeRange)

#End Region

#Region " Gauge Scale "

    ''' <summary>
    ''' The scale range is stored exactly as given. Nothing here checks that _Minimum is below
    ''' _Maximum, or that the two differ.
    ''' </summary>
    Private _Center As ReportDrawing.Point
    Private _Minimum As Single
    Private _Maximum As Single

#End Region

#Region " Base Arc "

    ''' <summary>
    ''' Colour of the base arc.
    ''' </summary>
    Private _backcolor As Color

    ''' <summary>
    ''' String version of the base color
    ''' </summary>
    Private _HTMLBackColor As String

    ''' <summary>
    ''' The radius of the circle of the base arc.
    ''' </summary>
    Private _BaseArcRadius As Integer

    ''' <summary>
    ''' The angle of the base arc start and end.
    ''' </summary>
    Private _BaseArcStart As Integer

    ''' <summary>
    ''' The sweep of the base arc.
    ''' </summary>
    Private _BaseArcSweep As Integer

    ''' <summary>
    ''' The width of the base arc.
    ''' </summary>
    Private _BaseArcWidth As Integer

#End Region

#Region " Scale Line Inter "

    ''' <summary>
    ''' Color of the scale line inters
    ''' </summary>
    Private _interscalelinescolor As Color
    ''' <summary>
    ''' Backing field for ScaleLinesInterColorHTML. It stays Nothing until set and is independent of
    ''' _interscalelinescolor.
    ''' </summary>
    Private _InterScaleLinesColorHTML As String
    ''' <summary>
    ''' Distance from center to inter scale line inner end.
    ''' </summary>
    Private _interscalelinesinnerradius As Integer

    ''' <summary>
    ''' Distance from center to inter scale line outer end.
    ''' </summary>
    Private _interscalelinesouterradius As Integer

    ''' <summary>
    ''' Width of inter scale lines.
    ''' </summary>
    Private _interscalelineswidth As Integer

#End Region

#Region " Scale Line Minor "

    ''' <summary>
    ''' Number of minor scale lines to show between two major scale lines.
    ''' </summary>
    Private _scalelinesminornumofLines As Integer

    ''' <summary>
    ''' Color of minor scale lines.
    ''' </summary>
    Private _scalelinesminorcolor As Color

    ''' <summary>
    ''' Html Color of minor scale lines.
    ''' </summary>
    Private _scalelinesminorcolorhtml As String

    ''' <summary>
    ''' Distance from center to minor scale line inner end.
    ''' </summary>
    Private _scalelinesminorinnerradius As Integer

    ''' <summary>
    ''' Distance from center to minor scale line outer end.
    ''' </summary>
    Private _scalelinesminorouterradius As Integer

    ''' <summary>
    ''' Width of minor scale lines.
    ''' </summary>
    Private _scalelinesminorwidth As Integer

#End Region

#Region " Scale Line Major "

    ''' <summary>
    ''' The step value of the major scale lines.
    ''' </summary>
    Private _scalelinesmajorstepvalue As Single

    ''' <summary>
    ''' Color of major scale lines.
    ''' </summary>
    Private _scalelinesmajorcolor As Color

    ''' <summary>
    ''' The color of the major scale lines in Hexidecimal format.
    ''' </summary>
    Private _scalelinesmajorcolorhtml As String

    ''' <summary>
    ''' Distance from center to major scale line inner end.
    ''' </summary>
    Private _scalelinesmajorinnerradius As Integer

    ''' <summary>
    ''' Distance from center to major scale line outer end.
    ''' </summary>
    Private _scalelinesmajorouterradius As Integer

    ''' <summary>
    ''' Width of major scale lines.
    ''' </summary>
    Private _scalelinesmajorwidth As Integer

#End Region

#Region " Scale Numbers "

    ''' <summary>
    ''' The radius of the numbers drawn in the gauge.
    ''' </summary>
    Private _ScaleNumbersRadius As Integer

    ''' <summary>
    ''' The scalenumberscolor
    ''' </summary>
    Private _scalenumberscolor As Color
    ''' <summary>
    ''' Backing field for ScaleNumbersColorHTML. It stays Nothing until set and is independent of
    ''' _scalenumberscolor.
    ''' </summary>
    Private _ScaleNumbersColorHTML As String

    ''' <summary>
    ''' The scalenumbersformat 
    ''' </summary>
    Private _scalenumbersformat As String

    ''' <summary>
    ''' The scalenumbersstartscaleline
    ''' </summary>
    Private _scalenumbersstartscaleline As Integer

    ''' <summary>
    ''' The scalenumbersstepscalelines
    ''' </summary>
    Private _scalenumbersstepscalelines As Integer

    ''' <summary>
    ''' The scalenumbersrotation    
    ''' </summary>
    Private _scalenumbersrotation As Integer

#End Region

#Region " Styling "

    ''' <summary>
    ''' String version of the gauge background color.
    ''' </summary>
    Private _HTMLColour As String

    ''' <summary>
    ''' The gauge background color.
    ''' </summary>
    Private _colour As Color

    ''' <summary>
    ''' The gauge font.
    ''' </summary>
    Private _font As ReportFont

#End Region

#Region " Report Data "

    ''' <summary>
    ''' The gauge value.
    ''' </summary>
    Private _Content As String

    ''' <summary>
    ''' The report query for the gauge value.
    ''' </summary>
    Private _query As String

    ''' <summary>
    ''' The name of the shared query for the gauge value.
    ''' </summary>
    Private _QueryName As String

    ''' <summary>
    ''' The value type of the report query.
    ''' </summary>
    Private _ValueType As ValueTypes

#End Region

#End Region

#Region " Properties "

#Region " Gauge Style "

#Region " Colour "

    ''' <summary>
    ''' The Gauge BackColor Property
    ''' </summary>
    <Category("Styling")> _
    <DisplayName("Back Color")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <Description("The Gauge Background Color.")> _
    Public Overloads Property Colour() As Color
        Get
            Return _colour
        End Get
        Set(ByVal value As Color)
            ' An unset colour is Color.Empty. Because it is XmlIgnore, it only survives saving
            ' through HTMLBackColor.
            _colour = value
        End Set
    End Property

    ''' <summary>
    ''' The property name says back colour, but this holds the text form of the gauge background
    ''' colour (_HTMLColour), the partner of Colour. The base arc's text colour is kept separately
    ''' in BaseArcColorHTML. Colour is marked XmlIgnore, so XML persistence carries only this
    ''' string. Nothing in this class converts between the two, so setting one leaves the other
    ''' unchanged.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property HTMLBackColor() As String
        Get
            Return _HTMLColour
        End Get
        Set(ByVal value As String)
            _HTMLColour = value
        End Set
    End Property

#End Region

#Region " Font "

    ''' <summary>
    ''' The Font Property.
    ''' </summary>
    <Category("Styling")> _
    <DisplayName("Font")> _
    <Browsable(True)> _
    <Description("The Gauge Font Style.")> _
    Public Overloads Property Font As ReportFont
        Get
            ' _font is never created in this class, so the property returns Nothing until a font
            ' is assigned.
            Return _font
        End Get
        Set(ByVal value As ReportFont)
            _font = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The Neddle Type for the gauge needle.
    ''' </summary>
    Private _nt As NeedleTypes

    ''' <summary>
    ''' XML serialization writes enum members by name, so renaming Thick or Thin stops stored values
    ''' from loading. The value 0 is also what DefaultValue on NeedleType refers to.
    ''' </summary>
    Public Enum NeedleTypes
        Thick = 0
        Thin = 1
    End Enum

    ''' <summary>
    ''' The 0 here is Thick. An unset _nt also starts at 0, so a new gauge has a Thick needle until
    ''' it is changed.
    ''' </summary>
    <DefaultValue(0)> _
    <Browsable(True)> _
    <Category("Gauge Needle")> _
    <DisplayName("Needle Type")> _
    <Description("The Needle Type.")> _
    Public Overloads Property NeedleType As NeedleTypes
        Get
            Return _nt
        End Get
        Set(ByVal value As NeedleTypes)
            _nt = value
        End Set
    End Property

    ''' <summary>
    ''' These fields start at 0 and Nothing. Their setters take any value, including negative radius
    ''' and width.
    ''' </summary>
    Private _NeedleRadius As Integer
    Private _NeedleColor1 As Gauges.NeedleColorEnum
    Private _NeedleColor2HTML As String
    Private _NeedleColor2 As Color
    Private _NeedleWidth As Integer

    <DisplayName("Needle Radius")> _
    <Browsable(True)> _
    <Category("Gauge Needle")> _
    <Description("The radius of the needle.")> _
    Public Overloads Property NeedleRadius As Integer
        Get
            Return _NeedleRadius
        End Get
        Set(ByVal value As Integer)
            _NeedleRadius = value
        End Set
    End Property

    ''' <summary>
    ''' NeedleColor1 is an enum, not a Color, so XML serialization writes it directly and it needs
    ''' no text partner.
    ''' </summary>
    <DisplayName("Needle Color 1")> _
    <Browsable(True)> _
    <Category("Gauge Needle")> _
    <Description("The first color of the needle.")> _
    Public Overloads Property NeedleColor1 As Gauges.NeedleColorEnum
        Get
            Return _NeedleColor1
        End Get
        Set(ByVal value As Gauges.NeedleColorEnum)
            _NeedleColor1 = value
        End Set
    End Property

    ''' <summary>
    ''' The text partner of NeedleColor2. NeedleColor2 is XmlIgnore, so this string is what gets
    ''' persisted, and setting one of them does not change the other.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property NeedleColor2HTML As String
        Get
            Return _NeedleColor2HTML
        End Get
        Set(ByVal value As String)
            _NeedleColor2HTML = value
        End Set
    End Property

    <XmlIgnore()> _
    <Browsable(True)> _
    <Category("Gauge Needle")> _
    <DisplayName("Needle Color 2")> _
    <Description("The second color of the needle.")> _
    Public Overloads Property NeedleColor2 As Color
        Get
            Return _NeedleColor2
        End Get
        Set(ByVal value As Color)
            _NeedleColor2 = value
        End Set
    End Property

    <DisplayName("Needle Width")> _
    <Browsable(True)> _
    <Category("Gauge Needle")> _
    <Description("The width of the needle.")> _
    Public Overloads Property NeedleWidth As Integer
        Get
            Return _NeedleWidth
        End Get
        Set(ByVal value As Integer)
            _NeedleWidth = value
        End Set
    End Property

#End Region

#Region " Captions "

    ''' <summary>
    ''' The Captions property
    ''' </summary>
    <Browsable(True)> _
    <Category("Design")> _
    <TitleAttribute("Report Gauge Captions")> _
    <Description("The Captions of the Gauge.")> _
    Public Overloads Property Captions() As EngineCollectionBase(Of GaugeCaption)
        Get
            ' This class never creates the collection, so the getter returns Nothing until one is
            ' assigned. Callers must check for that before adding captions. The setter replaces
            ' the whole collection rather than merging into it.
            Return Me._Captions
        End Get
        Set(ByVal value As EngineCollectionBase(Of GaugeCaption))
            Me._Captions = value
        End Set
    End Property

#End Region

#Region " Ranges "

    ''' <summary>
    ''' The Ranges property
    ''' </summary>
    <Browsable(True)> _
    <Category("Gauge Values")> _
    <TitleAttribute("Report Gauge Ranges")> _
    <Description("The Ranges of the Gauge.")> _
    Public Overloads Property Ranges() As EngineCollectionBase(Of GaugeRange)
        Get
            ' This class never creates the collection, so the getter returns Nothing until one is
            ' assigned. Callers must check for that before adding ranges. The setter replaces the
            ' whole collection.
            Return Me._Ranges
        End Get
        Set(ByVal value As EngineCollectionBase(Of GaugeRange))
            Me._Ranges = value
        End Set
    End Property

#End Region

#Region " Center "

    ''' <summary>
    ''' The center of the gauge (in the control's client area).
    ''' </summary>
    <Category("Design")> _
    <Browsable(True)> _
    <Description("The center of the gauge (in the control's client area).")> _
    Public Overloads Property Center() As ReportDrawing.Point
        Get
            Return Me._Center
        End Get
        Set(ByVal value As ReportDrawing.Point)
            Me._Center = value
        End Set
    End Property

#End Region

#Region " Minimum "

    ''' <summary>
    ''' The minimum value of the gauge.
    ''' </summary>
    <Category("Gauge Values")> _
    <DisplayName("Minimum Value")> _
    <Browsable(True)> _
    <Description("The minimum value to show on the scale.")> _
    Public Overloads Property MinValue() As Single
        Get
            Return Me._Minimum
        End Get
        Set(ByVal value As Single)
            ' Any Single is accepted, including one above MaxValue.
            Me._Minimum = value
        End Set
    End Property

#End Region

#Region " Maximum "
    ''' <summary>
    ''' The maximum value of the gauge.
    ''' </summary>
    <Category("Gauge Values")> _
    <DisplayName("Maximum Value")> _
    <Browsable(True)> _
    <Description("The maximum value to show on the scale.")> _
    Public Overloads Property MaxValue() As Single
        Get
            Return Me._Maximum
        End Get
        Set(ByVal value As Single)
            ' Any Single is accepted, including one below MinValue.
            Me._Maximum = value
        End Set
    End Property

#End Region

#Region " Base Arc "

#Region " Colour "

    ''' <summary>
    ''' The color of the base arc.
    ''' </summary>
    <Category("Gauge Base Arc")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <DisplayName("Base Arc Color")> _
    <Description("The color of the base arc.")> _
    Public Overloads Property BaseArcColor As Color
        Get
            Return _backcolor
        End Get
        Set(ByVal value As Color)
            _backcolor = value
        End Set
    End Property

    ''' <summary>
    ''' Despite the field name _HTMLBackColor, this is the text form of the base arc colour.
    ''' BaseArcColor is XmlIgnore, so only this string reaches XML, and neither setter updates the
    ''' other property.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property BaseArcColorHTML() As String
        Get
            Return _HTMLBackColor
        End Get
        Set(ByVal value As String)
            _HTMLBackColor = value
        End Set
    End Property

#End Region

#Region " Radius "

    ''' <summary>
    ''' The radius of the base arc.
    ''' </summary>
    <Category("Gauge Base Arc")> _
    <Browsable(True)> _
    <DisplayName("Base Arc Radius")> _
    <Description("The radius of the base arc.")> _
    Public Overloads Property BaseArcRadius As Integer
        Get
            Return _BaseArcRadius
        End Get
        Set(ByVal value As Integer)
            _BaseArcRadius = value
        End Set
    End Property

#End Region

#Region " Start "

    ''' <summary>
    ''' The angle where the base arc starts.
    ''' </summary>
    <Category("Gauge Base Arc")> _
    <Browsable(True)> _
    <DisplayName("Base Arc Start")> _
    <Description("The start angle of the base arc.")> _
    Public Overloads Property BaseArcStart As Integer
        Get
            Return _BaseArcStart
        End Get
        Set(ByVal value As Integer)
            _BaseArcStart = value
        End Set
    End Property

#End Region

#Region " Sweep "

    ''' <summary>
    ''' The sweep angle from the start angle of the base arc.
    ''' </summary>
    <Category("Gauge Base Arc")> _
    <Browsable(True)> _
    <DisplayName("Base Arc Sweep")> _
    <Description("The sweep angle of the base arc.")> _
    Public Overloads Property BaseArcSweep As Integer
        Get
            Return _BaseArcSweep
        End Get
        Set(ByVal value As Integer)
            _BaseArcSweep = value
        End Set
    End Property

#End Region

#Region " Width "

    ''' <summary>
    ''' The width of the base arc.
    ''' </summary>
    <Category("Gauge Base Arc")> _
    <Browsable(True)> _
    <DisplayName("Base Arc Width")> _
    <Description("The width of the base arc.")> _
    Public Overloads Property BaseArcWidth As Integer
        Get
            Return _BaseArcWidth
        End Get
        Set(ByVal value As Integer)
            _BaseArcWidth = value
        End Set
    End Property

#End Region

#End Region

#Region " Scale Line Inter "

#Region " Color "

    ''' <summary>
    ''' The color of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Inter Color")> _
    <Description("The color of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.")> _
    Public Overloads Property ScaleLinesInterColor As Color
        Get
            Return _interscalelinescolor
        End Get
        Set(ByVal value As Color)
            _interscalelinescolor = value
        End Set
    End Property

    ''' <summary>
    ''' The persisted text form of ScaleLinesInterColor. The Color property is XmlIgnore, and this
    ''' class does not keep the two in step.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property ScaleLinesInterColorHTML() As String
        Get
            Return _InterScaleLinesColorHTML
        End Get
        Set(ByVal value As String)
            _InterScaleLinesColorHTML = value
        End Set
    End Property

#End Region

#Region " Inner Radius "

    ''' <summary>
    ''' The inner radius of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Inter Inner Radius")> _
    <Description("The inner radius of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.")> _
    Public Overloads Property ScaleLinesInterInnerRadius As Integer
        Get
            Return _interscalelinesinnerradius
        End Get
        Set(ByVal value As Integer)
            _interscalelinesinnerradius = value
        End Set
    End Property

#End Region

#Region " Outer Radius "

    ''' <summary>
    ''' The outer radius of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Inter Outer Radius")> _
    <Description("The outer radius of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.")> _
    Public Overloads Property ScaleLinesInterOuterRadius As Integer
        Get
            Return _interscalelinesouterradius
        End Get
        Set(ByVal value As Integer)
            _interscalelinesouterradius = value
        End Set
    End Property

#End Region

#Region " Width "

    ''' <summary>
    ''' The width of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Inter Width")> _
    <Description("The width of the inter scale lines which are the middle scale lines for an uneven number of minor scale lines.")> _
    Public Overloads Property ScaleLinesInterWidth As Integer
        Get
            Return _interscalelineswidth
        End Get
        Set(ByVal value As Integer)
            _interscalelineswidth = value
        End Set
    End Property

#End Region

#End Region

#Region " Scale Line Minor "

#Region " Number Of "

    ''' <summary>
    ''' The number of minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Minor Num Of")> _
    <Description("The number of minor scale lines.")> _
    Public Overloads Property ScaleLinesMinorNumOf As Integer
        Get
            Return _scalelinesminornumofLines
        End Get
        Set(ByVal value As Integer)
            _scalelinesminornumofLines = value
        End Set
    End Property

#End Region

#Region " Color "

    ''' <summary>
    ''' The color of the minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Minor Color")> _
    <Description("The color of the minor scale lines.")> _
    Public Overloads Property ScaleLinesMinorColor As Color
        Get
            Return _scalelinesminorcolor
        End Get
        Set(ByVal value As Color)
            _scalelinesminorcolor = value
        End Set
    End Property

    ''' <summary>
    ''' The persisted text form of ScaleLinesMinorColor. The Color property is XmlIgnore, and this
    ''' class does not keep the two in step.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property ScaleLinesMinorColorHTML() As String
        Get
            Return _scalelinesminorcolorhtml
        End Get
        Set(ByVal value As String)
            _scalelinesminorcolorhtml = value
        End Set
    End Property

#End Region

#Region " Inner Radius "

    ''' <summary>
    ''' The inner radius of the minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Minor Inner Radius")> _
    <Description("The inner radius of the minor scale lines.")> _
    Public Overloads Property ScaleLinesMinorInnerRadius As Integer
        Get
            Return _scalelinesminorinnerradius
        End Get
        Set(ByVal value As Integer)
            _scalelinesminorinnerradius = value
        End Set
    End Property

#End Region

#Region " Outer Radius "

    ''' <summary>
    ''' The outer radius of the minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Minor Outer Radius")> _
    <Description("The outer radius of the minor scale lines.")> _
    Public Overloads Property ScaleLinesMinorOuterRadius As Integer
        Get
            Return _scalelinesminorouterradius
        End Get
        Set(ByVal value As Integer)
            _scalelinesminorouterradius = value
        End Set
    End Property

#End Region

#Region " Width "

    ''' <summary>
    ''' The width of the minor scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Minor Width")> _
    <Description("The width of the minor scale lines.")> _
    Public Overloads Property ScaleLinesMinorWidth As Integer
        Get
            Return _scalelinesminorwidth
        End Get
        Set(ByVal value As Integer)
            _scalelinesminorwidth = value
        End Set
    End Property

#End Region

#End Region

#Region " Scale Line Major "

#Region " Step Value "

    ''' <summary>
    ''' The step value of the major scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Major Step Value")> _
    <Description("The step value of the major scale lines.")> _
    Public Overloads Property ScaleLinesMajorStepValue As Single
        Get
            Return _scalelinesmajorstepvalue
        End Get
        Set(ByVal value As Single)
            ' Zero and negative steps are accepted here without a check.
            _scalelinesmajorstepvalue = value
        End Set
    End Property

#End Region

#Region " Colour "

    ''' <summary>
    ''' The color of the major scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Major Color")> _
    <Description("The color of the major scale lines.")> _
    Public Overloads Property ScaleLinesMajorColor As Color
        Get
            Return _scalelinesmajorcolor
        End Get
        Set(ByVal value As Color)
            _scalelinesmajorcolor = value
        End Set
    End Property

    ''' <summary>
    ''' The persisted text form of ScaleLinesMajorColor. The Color property is XmlIgnore, and this
    ''' class does not keep the two in step.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property ScaleLinesMajorColorHTML() As String
        Get
            Return _scalelinesmajorcolorhtml
        End Get
        Set(ByVal value As String)
            _scalelinesmajorcolorhtml = value
        End Set
    End Property

#End Region

#Region " Inner Radius "

    ''' <summary>
    ''' The inner radius of the major scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Major Inner Radius")> _
    <Description("The inner radius of the major scale lines.")> _
    Public Overloads Property ScaleLinesMajorInnerRadius As Integer
        Get
            Return _scalelinesmajorinnerradius
        End Get
        Set(ByVal value As Integer)
            _scalelinesmajorinnerradius = value
        End Set
    End Property

#End Region

#Region " Outer Radius "

    ''' <summary>
    ''' The outer radius of the major scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Major Outer Radius")> _
    <Description("The outer radius of the major scale lines.")> _
    Public Overloads Property ScaleLinesMajorOuterRadius As Integer
        Get
            Return _scalelinesmajorouterradius
        End Get
        Set(ByVal value As Integer)
            _scalelinesmajorouterradius = value
        End Set
    End Property

#End Region

#Region " Width "

    ''' <summary>
    ''' The width of the major scale lines.
    ''' </summary>
    <Category("Gauge Scale Lines")> _
    <Browsable(True)> _
    <DisplayName("Scale Lines Major Width")> _
    <Description("The width of the major scale lines.")> _
    Public Overloads Property ScaleLinesMajorWidth As Integer
        Get
            Return _scalelinesmajorwidth
        End Get
        Set(ByVal value As Integer)
            _scalelinesmajorwidth = value
        End Set
    End Property

#End Region

#End Region

#Region " Scale Numbers "

#Region " Radius "

    ''' <summary>
    ''' The radius of the scale numbers.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Radius")> _
    <Description("The radius of the scale numbers.")> _
    Public Overloads Property ScaleNumbersRadius As Integer
        Get
            Return _ScaleNumbersRadius
        End Get
        Set(ByVal value As Integer)
            _ScaleNumbersRadius = value
        End Set
    End Property

#End Region

#Region " Color "

    ''' <summary>
    ''' The color of the scale numbers.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <XmlIgnore()> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Color")> _
    <Description("The color of the scale numbers.")> _
    Public Overloads Property ScaleNumbersColor As Color
        Get
            Return _scalenumberscolor
        End Get
        Set(ByVal value As Color)
            _scalenumberscolor = value
        End Set
    End Property

    ''' <summary>
    ''' The persisted text form of ScaleNumbersColor. The Color property is XmlIgnore, and this
    ''' class does not keep the two in step.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property ScaleNumbersColorHTML() As String
        Get
            Return _ScaleNumbersColorHTML
        End Get
        Set(ByVal value As String)
            _ScaleNumbersColorHTML = value
        End Set
    End Property

#End Region

#Region " Format "

    ''' <summary>
    ''' The format of the scale numbers.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Format")> _
    <Description("The format of the scale numbers.")> _
    Public Overloads Property ScaleNumbersFormat As String
        Get
            Return _scalenumbersformat
        End Get
        Set(ByVal value As String)
            _scalenumbersformat = value
        End Set
    End Property

#End Region

#Region " Start Scale Line "

    ''' <summary>
    ''' The number of the scale line to start writing numbers next to.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Start Scale Line")> _
    <Description("The number of the scale line to start writing numbers next to.")> _
    Public Overloads Property ScaleNumbersStartScaleLine As Integer
        Get
            Return _scalenumbersstartscaleline
        End Get
        Set(ByVal value As Integer)
            _scalenumbersstartscaleline = value
        End Set
    End Property

#End Region

#Region " Step Scale Lines "

    ''' <summary>
    ''' The number of scale line steps for writing numbers.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Step Scale Lines")> _
    <Description("The number of scale line steps for writing numbers.")> _
    Public Overloads Property ScaleNumbersStepScaleLines As Integer
        Get
            Return _scalenumbersstepscalelines
        End Get
        Set(ByVal value As Integer)
            _scalenumbersstepscalelines = value
        End Set
    End Property

#End Region

#Region " Number Rotation "

    ''' <summary>
    ''' The angle relative to the tangent of the base arc at a scale line that is used to rotate numbers. set to 0 for no rotation or e.g. set to 90.
    ''' </summary>
    <Category("Gauge Scale Numbers")> _
    <Browsable(True)> _
    <DisplayName("Scale Numbers Rotation")> _
    <Description("The angle relative to the tangent of the base arc at a scale line that is used to rotate numbers. set to 0 for no rotation or e.g. set to 90.")> _
    Public Overloads Property ScaleNumbersRotation As Integer
        Get
            Return _scalenumbersrotation
        End Get
        Set(ByVal value As Integer)
            _scalenumbersrotation = value
        End Set
    End Property

#End Region

#End Region

    ''' <summary>
    ''' The Background Image Layout.
    ''' </summary>
    Private _iLayout As ImageLayout


    ''' <summary>
    ''' Shadows hides any ReportGraphicsBase member with this name. Code that holds this object as a
    ''' ReportGraphicsBase reaches the base member, not this one. An unset field is 0, which is
    ''' ImageLayout.None.
    ''' </summary>
    <Browsable(True)> _
    <Category("Background")> _
    <DisplayName("Background Layout")> _
    <Description("The Background Image Layout.")> _
    Public Shadows Property BackgroundImageLayout As ImageLayout
        Get
            Return _iLayout
        End Get
        Set(ByVal value As ImageLayout)
            _iLayout = value
        End Set
    End Property

#Region " Content "

    ''' <summary>
    ''' The current Report Gauge Value.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Value for the Report Gauge.")> _
    <DisplayName("Value")> _
    Public Shadows Property Content As String
        Get
            ' The gauge value is kept as text. Nothing here parses it or checks it against
            ' MinValue and MaxValue. Because of Shadows, a ReportGraphicsBase reference reaches
            ' the base Content instead.
            Return _Content
        End Get
        Set(ByVal value As String)
            _Content = value
        End Set
    End Property

#Region " Query "

    ''' <summary>
    ''' The default Report Query.
    ''' </summary>
    <Category("Report Data")> _
    <Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))> _
    <DisplayName("Query")> _
    <Description("The Report Query for the Gauge Value.")> _
    Public Shadows Property Query As String
        Get
            ' Query and QueryName are stored side by side, and nothing in this class decides which
            ' one is used when both are set.
            Return _query
        End Get
        Set(ByVal value As String)
            _query = value
        End Set
    End Property

#End Region

#Region " Shared Query "

    ''' <summary>
    ''' Gets / Sets the Shared Report Query of this Report Base Class.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Query Name")> _
    <Description("The Name of the Shared Query for the Gauge Value.")> _
    <TypeConverterAttribute(GetType(ReportDataQueriesList))> _
    Public Shadows Property QueryName As String
        Get
            ' Conversion to and from text for this name in the property grid goes through
            ' ReportDataQueriesList.
            Return _QueryName
        End Get
        Set(ByVal value As String)
            _QueryName = value
        End Set
    End Property

#End Region

#Region " Value Type "

    ''' <summary>
    ''' Stores the Value Type of the Report Query.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Value Type")> _
    <Description("The Value Type for the Report Query.")> _
    Public Shadows Property ValueType As ValueTypes
        Get
            ' Because of Shadows, this value is only seen through a ReportGaugeBase reference. A
            ' ReportGraphicsBase reference reaches the base member.
            Return _ValueType
        End Get
        Set(ByVal value As ValueTypes)
            _ValueType = value
        End Set
    End Property

#End Region

#End Region

#End Region

#Region " Methods "

    Public Function GetGauge() As Gauges

        Return Nothing

    End Function

    Public Shared Function GetGauge(e As ReportGaugeBase) As Gauges
        Return Nothing
    End Function

    ''' <summary>
    ''' Draws the gauge in its Size around its Center (the middle when none is set): the ranges and
    ''' the base arc, the major and minor scale lines with the numbers of the major ones, the needle
    ''' at the gauge's Value and the captions. Values run from MinValue to MaxValue along the base
    ''' arc's sweep. A gauge without a size has no image.
    ''' </summary>
    Public Function GetImage() As System.Drawing.Image

        Dim _bmp As Bitmap = Nothing
        If Size Is Nothing OrElse Size.Width <= 0 OrElse Size.Height <= 0 Then Return _bmp
        _bmp = New Bitmap(Size.Width, Size.Height)
        Dim cx As Single = If(Center Is Nothing, Size.Width / 2.0F, Center.X)
        Dim cy As Single = If(Center Is Nothing, Size.Height / 2.0F, Center.Y)
        Dim angle As Func(Of Single, Single) = Function(v) BaseArcStart + If(MaxValue = MinValue, 0, (v - MinValue) / (MaxValue - MinValue) * BaseArcSweep)
        Dim onCircle As Func(Of Single, Single, PointF) = Function(a, r) New PointF(cx + r * CSng(Math.Cos(a * Math.PI / 180)), cy + r * CSng(Math.Sin(a * Math.PI / 180)))
        Using g As Graphics = Graphics.FromImage(_bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(GaugeColor(Colour, HTMLBackColor, Color.White))
            If Ranges IsNot Nothing Then
                For Each range As GaugeRange In Ranges
                    If Not range.Enabled OrElse range.OuterRadius <= 0 Then Continue For
                    Dim start As Single = angle(range.StartValue), sweep As Single = angle(range.EndValue) - angle(range.StartValue)
                    Using path As New Drawing2D.GraphicsPath(), brush As New SolidBrush(GaugeColor(range.Color, range.HTMLColor, Color.LightGray))
                        path.AddArc(cx - range.OuterRadius, cy - range.OuterRadius, 2 * range.OuterRadius, 2 * range.OuterRadius, start, sweep)
                        If range.InnerRadius > 0 Then path.AddArc(cx - range.InnerRadius, cy - range.InnerRadius, 2 * range.InnerRadius, 2 * range.InnerRadius, start + sweep, -sweep) Else path.AddLine(onCircle(start + sweep, range.OuterRadius), New PointF(cx, cy))
                        path.CloseFigure()
                        g.FillPath(brush, path)
                    End Using
                Next
            End If
            If BaseArcRadius > 0 AndAlso BaseArcWidth > 0 Then
                Using pen As New Pen(GaugeColor(BaseArcColor, BaseArcColorHTML, Color.Gray), BaseArcWidth)
                    g.DrawArc(pen, cx - BaseArcRadius, cy - BaseArcRadius, 2 * BaseArcRadius, 2 * BaseArcRadius, BaseArcStart, BaseArcSweep)
                End Using
            End If
            If ScaleLinesMajorStepValue > 0 AndAlso MaxValue > MinValue Then
                Using major As New Pen(GaugeColor(ScaleLinesMajorColor, ScaleLinesMajorColorHTML, Color.Black), Math.Max(1, ScaleLinesMajorWidth)),
                      minor As New Pen(GaugeColor(ScaleLinesMinorColor, ScaleLinesMinorColorHTML, Color.Gray), Math.Max(1, ScaleLinesMinorWidth)),
                      numbers As New SolidBrush(GaugeColor(ScaleNumbersColor, ScaleNumbersColorHTML, Color.Black)),
                      font As Drawing.Font = New Drawing.Font(FontFamily.GenericSansSerif, 8)
                    Dim value As Single = MinValue
                    Do While value <= MaxValue + ScaleLinesMajorStepValue / 1000
                        Dim a As Single = angle(value)
                        If ScaleLinesMajorOuterRadius > 0 Then g.DrawLine(major, onCircle(a, ScaleLinesMajorInnerRadius), onCircle(a, ScaleLinesMajorOuterRadius))
                        If ScaleNumbersRadius > 0 Then
                            Dim text As String = value.ToString(If(String.IsNullOrEmpty(ScaleNumbersFormat), "0", ScaleNumbersFormat))
                            Dim at As PointF = onCircle(a, ScaleNumbersRadius), measure As SizeF = g.MeasureString(text, font)
                            g.DrawString(text, font, numbers, at.X - measure.Width / 2, at.Y - measure.Height / 2)
                        End If
                        For line As Integer = 1 To ScaleLinesMinorNumOf
                            Dim minorValue As Single = value + line * ScaleLinesMajorStepValue / (ScaleLinesMinorNumOf + 1)
                            If minorValue < MaxValue AndAlso ScaleLinesMinorOuterRadius > 0 Then g.DrawLine(minor, onCircle(angle(minorValue), ScaleLinesMinorInnerRadius), onCircle(angle(minorValue), ScaleLinesMinorOuterRadius))
                        Next
                        value += ScaleLinesMajorStepValue
                    Loop
                End Using
            End If
            Dim needleValue As Single
            If NeedleRadius > 0 AndAlso Single.TryParse(Content, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, needleValue) Then
                needleValue = Math.Min(MaxValue, Math.Max(MinValue, needleValue))
                Dim needleColor As Color = GaugeColor(NeedleColor2, NeedleColor2HTML, Color.FromName(NeedleColor1.ToString()))
                Using pen As New Pen(needleColor, Math.Max(1, If(NeedleType = NeedleTypes.Thick, NeedleWidth * 2, NeedleWidth))), hub As New SolidBrush(needleColor)
                    g.DrawLine(pen, New PointF(cx, cy), onCircle(angle(needleValue), NeedleRadius))
                    g.FillEllipse(hub, cx - pen.Width, cy - pen.Width, 2 * pen.Width, 2 * pen.Width)
                End Using
            End If
            If Captions IsNot Nothing Then
                For Each caption As GaugeCaption In Captions
                    If String.IsNullOrEmpty(caption.Text) Then Continue For
                    Using brush As New SolidBrush(GaugeColor(caption.Color, caption.HTMLColor, Color.Black)), font As Drawing.Font = If(caption.Font Is Nothing, New Drawing.Font(FontFamily.GenericSansSerif, 8), CType(caption.Font.Clone(), Drawing.Font))
                        g.DrawString(caption.Text, font, brush, caption.Left, caption.Top)
                    End Using
                Next
            End If
        End Using
        Return _bmp

    End Function

    ''' <summary>
    ''' A colour of the gauge: the colour set in the grid, else the text form that its file keeps,
    ''' else the given one.
    ''' </summary>
    Private Shared Function GaugeColor(ByVal value As Color, ByVal html As String, ByVal fallback As Color) As Color
        If Not value.IsEmpty Then Return value
        If Not String.IsNullOrEmpty(html) Then Return ColorTranslator.FromHtml(html)
        Return fallback
    End Function

    Public Function GetBase64() As String

        ' The PNG of the gauge as GetImage draws it; a gauge without a size has none.
        Using image As System.Drawing.Image = GetImage()
            If image Is Nothing Then Return Nothing
            Using stream As New IO.MemoryStream()
                image.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
                Return Convert.ToBase64String(stream.ToArray())
            End Using
        End Using

    End Function

    Public Overloads Function ToOutput() As String

        Return Nothing

    End Function

#End Region

End Class
End Namespace
