' Defines Border, a settings object for an outline: width, 3D style, dash style, a solid color,
' and an optional two-color gradient with its direction. Every property only stores its value,
' with no validation and no link between properties. The property grid edits it through
' BorderConverter as an expandable node of child rows. The Color-typed properties are skipped by
' XmlSerializer, while the separate string properties are hidden from the grid. The Enabled flag
' and the shallow copy come from BaseProperties.
Imports MIROVAN.EnhControls
Imports System.CodeDom
Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.Drawing
<System.ComponentModel.TypeConverter(GetType(ShapeConverters.BorderConverter)), System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), System.Serializable()> _
Public Class Border
    Inherits BaseProperties

    Private _colorString As String
    Private _startColorString As String
    Private _endColorString As String
    Private _startColor As System.Drawing.Color
    Private _endColor As System.Drawing.Color
    Private _gradientStyle As LinearGradientMode
    Private _color As System.Drawing.Color
    Private _width As Integer
    Private _style As Border3DStyle
    Private _dashStyle As System.Drawing.Drawing2D.DashStyle
    Private _gradient As Boolean

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    ''' <summary>
    ''' Runs once before the first use of Border. LicenseManager.Validate throws a LicenseException
    ''' if the provider rejects the type, so no Border can be created in that case.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(Border))
    End Sub

    ''' <summary>
    ''' Leaves every field at its zero value: width 0, colors Color.Empty, strings Nothing, Gradient
    ''' False, DashStyle Solid and GradientStyle Horizontal.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal borderWidth As Short, ByVal borderColor As System.Drawing.Color, ByVal isGradient As Boolean, ByVal borderDashStyle As System.Drawing.Drawing2D.DashStyle, ByVal borderStyle As Border3DStyle, ByVal gradientStartColor As System.Drawing.Color, ByVal gradientEndColor As System.Drawing.Color, ByVal gradientMode As LinearGradientMode)
        ' The Short argument widens into the Integer field, so this constructor takes widths up to
        ' 32767, while the Width property accepts any Integer.
        Me._width = borderWidth
        Me._color = borderColor
        Me._gradient = isGradient
        Me._dashStyle = borderDashStyle
        Me._style = borderStyle
        Me._startColor = gradientStartColor
        Me._endColor = gradientEndColor
        Me._gradientStyle = gradientMode
    End Sub

    Public Sub New(ByVal isEnabled As Boolean, ByVal borderWidth As Short, ByVal borderColor As System.Drawing.Color, ByVal isGradient As Boolean, ByVal borderDashStyle As System.Drawing.Drawing2D.DashStyle, ByVal borderStyle As Border3DStyle, ByVal gradientStartColor As System.Drawing.Color, ByVal gradientEndColor As System.Drawing.Color, ByVal gradientMode As LinearGradientMode)
        ' Chaining sets all eight values first. Enabled is then assigned through the Overridable
        ' property, so an override in a derived type sees the value.
        Me.New(borderWidth, borderColor, isGradient, borderDashStyle, borderStyle, gradientStartColor, gradientEndColor, gradientMode)
        Me.Enabled = isEnabled
    End Sub

    ''' <summary>
    ''' NotifyParentProperty makes the property grid refresh the parent Border row whenever this
    ''' child value changes. The same holds for the other child properties.
    ''' </summary>
    <Description("Enable or disable the Shape Gradient Border."), Browsable(True), NotifyParentProperty(True)> _
   Public Property Gradient() As Boolean
        Get
            Return Me._gradient
        End Get
        Set(ByVal Value As Boolean)
            Me._gradient = Value
        End Set
    End Property


    <Description("The Border Style."), NotifyParentProperty(True), Browsable(True)> Public Property Style() As Border3DStyle
        Get
            Return Me._style
        End Get
        Set(ByVal Value As Border3DStyle)
            Me._style = Value
        End Set
    End Property

    <Description("The Border Width."), NotifyParentProperty(True), Browsable(True)> Public Property Width() As Integer
        Get
            Return Me._width
        End Get
        Set(ByVal Value As Integer)
            ' No range check is made, so zero or negative widths are stored as given.
            Me._width = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore makes XmlSerializer skip this Color value. Of the color members, only the string
    ''' properties reach XML output.
    ''' </summary>
    <Description("The Start Color of the Border Gradient."), DisplayName("Start Color"), NotifyParentProperty(True), Browsable(True), Xml.Serialization.XmlIgnore()> _
    Public Property StartColor() As System.Drawing.Color
        Get
            Return Me._startColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me._startColor = Value
        End Set
    End Property

    <Description("The End Color of the Border Gradient."), DisplayName("End Color"), NotifyParentProperty(True), Browsable(True), Xml.Serialization.XmlIgnore()> _
    Public Property EndColor() As System.Drawing.Color
        Get
            Return Me._endColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me._endColor = Value
        End Set
    End Property



    <NotifyParentProperty(True), Browsable(True), Xml.Serialization.XmlIgnore(), Description("The Border Color.")> _
    Public Property Color() As System.Drawing.Color
        Get
            Return Me._color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me._color = Value
        End Set
    End Property


    ''' <summary>
    ''' DefaultValue(0) matches LinearGradientMode.Horizontal, so the designer shows Horizontal as
    ''' unmodified and leaves it out of generated code.
    ''' </summary>
    <NotifyParentProperty(True), Browsable(True), DisplayName("Gradient Style"), DefaultValue(0), Description("The Gradient Style for the Border.")> _
    Public Property GradientStyle() As LinearGradientMode
        Get
            Return Me._gradientStyle
        End Get
        Set(ByVal Value As LinearGradientMode)
            Me._gradientStyle = Value
        End Set
    End Property


    <Description("The Border Dash Style."), DisplayName("Dash Style"), NotifyParentProperty(True), Browsable(True)> _
    Public Property DashStyle() As System.Drawing.Drawing2D.DashStyle
        Get
            Return Me._dashStyle
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.DashStyle)
            Me._dashStyle = Value
        End Set
    End Property


    ''' <summary>
    ''' The start, end and main color strings are stored apart from the Color fields. Nothing here
    ''' converts between them, so callers must set both to keep them consistent.
    ''' </summary>
    <Browsable(False)> Public Property StartColorString() As String
        Get
            Return Me._startColorString
        End Get
        Set(ByVal Value As String)
            Me._startColorString = Value
        End Set
    End Property

    <Browsable(False)> Public Property EndColorString() As String
        Get
            Return Me._endColorString
        End Get
        Set(ByVal Value As String)
            Me._endColorString = Value
        End Set
    End Property

    <Browsable(False)> Public Property ColorString() As String
        Get
            Return Me._colorString
        End Get
        Set(ByVal Value As String)
            Me._colorString = Value
        End Set
    End Property

End Class

Namespace Global.ShapeConverters
''' <summary>
''' Attached to Border through its TypeConverter attribute. Deriving from ExpandableObjectConverter
''' lets the grid list Border's browsable properties as child rows.
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Friend Class BorderConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    ''' <summary>
    ''' Validates the converter's license once, before the first instance is created.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(BorderConverter))
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Every type except String is reported as convertible from, and every type as convertible to,
    ''' but both conversions below return Nothing. Values are edited through the expanded child
    ''' properties.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Because a String source gives False, the grid offers no text entry on the collapsed
        ' Border row.
        Return sourceType IsNot GetType(String)
    End Function
    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return Nothing
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' Returns Nothing for every destination, so no summary string is produced for the
        ' collapsed row.
        Return Nothing
    End Function

End Class

End Namespace
