' Defines Text, a settings object for a caption: its string, font, color, alignment, contrast and
' rendering quality, plus TextPropertiesConverter for editing it in the property grid. Most
' properties only store their value. ColorString is the exception: it is computed from the color
' field and writes back into it. ToString returns Content, which the base converter uses as the
' text of the collapsed grid row. The Enabled flag and the shallow copy come from BaseProperties.
Imports System.CodeDom
Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.Drawing
<System.ComponentModel.TypeConverter(GetType(TextPropertiesConverter)), System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), System.Serializable()> _
Public Class Text
    Inherits BaseProperties

    ''' <summary>
    ''' These constants are also the DefaultValue arguments, so the designer treats the constructor
    ''' defaults as unmodified and leaves them out of generated code.
    ''' </summary>
    Public Const DEFAULT__TEXT As String = ""
    Public Const DEFAULT__TEXT_ALIGNMENT As ContentAlignment = ContentAlignment.MiddleLeft

    Private _content As String
    Private _fontString As String
    Private _font As System.Drawing.Font
    Private _color As System.Drawing.Color
    Private _alignment As ContentAlignment
    Private _contrast As Integer
    Private _quality As System.Drawing.Text.TextRenderingHint

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

    Shared Sub New()
        LicenseManager.Validate(GetType(Text))
    End Sub

    ''' <summary>
    ''' Chains to the single-argument constructor, which gives MiddleLeft alignment. Font stays
    ''' Nothing, Color stays Color.Empty, Contrast stays 0 and Quality stays SystemDefault.
    ''' </summary>
    Public Sub New()
        Me.New(DEFAULT__TEXT)
    End Sub

    Public Sub New(ByVal textContent As String)
        Me._content = textContent
        Me._alignment = DEFAULT__TEXT_ALIGNMENT
    End Sub

    ''' <summary>
    ''' Takes the alignment only from its argument, with no fallback to the default. Contrast and
    ''' Quality remain 0 here as well.
    ''' </summary>
    Public Sub New(ByVal textContent As String, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color, ByVal textAlignment As ContentAlignment)
        Me._content = textContent
        Me._font = textFont
        Me._color = textColor
        Me._alignment = textAlignment
    End Sub

    Public Sub New(ByVal isEnabled As Boolean, ByVal textContent As String, ByVal textFont As System.Drawing.Font, ByVal textColor As System.Drawing.Color, ByVal textAlignment As ContentAlignment)
        ' All four values are set first. Enabled is then assigned through the Overridable
        ' property.
        Me.New(textContent, textFont, textColor, textAlignment)
        Me.Enabled = isEnabled
    End Sub

    <Description("The Shape Text Content."), NotifyParentProperty(True), Browsable(True), DefaultValue(DEFAULT__TEXT), Category("Report Text")> Public Overridable Property Content() As String
        Get
            Return Me._content
        End Get
        Set(ByVal Value As String)
            Me._content = Value
        End Set
    End Property

    <Description("The Shape Text Alignment."), NotifyParentProperty(True), DefaultValue(DEFAULT__TEXT_ALIGNMENT), Category("Report Text"), Browsable(True)> Public Property Alignment() As ContentAlignment
        Get
            Return Me._alignment
        End Get
        Set(ByVal Value As ContentAlignment)
            Me._alignment = Value
        End Set
    End Property


    ''' <summary>
    ''' The value is stored as given, with no range check.
    ''' </summary>
    <Description("The Shape Text Contrast."), NotifyParentProperty(True), Browsable(True), Category("Report Text")> Public Property Contrast() As Integer
        Get
            Return Me._contrast
        End Get
        Set(ByVal Value As Integer)
            Me._contrast = Value
        End Set
    End Property

    <Description("The Shape Text rendering Quality."), NotifyParentProperty(True), Browsable(True), Category("Report Text")> Public Property Quality() As System.Drawing.Text.TextRenderingHint
        Get
            Return Me._quality
        End Get
        Set(ByVal Value As System.Drawing.Text.TextRenderingHint)
            Me._quality = Value
        End Set
    End Property

    ''' <summary>
    ''' The Font reference is stored, not cloned, so a CopyObject copy shares it. XmlIgnore makes
    ''' XmlSerializer skip it, and FontString is kept separately.
    ''' </summary>
    <Browsable(True), NotifyParentProperty(True), Description("The Shape Text Font."), Category("Report Text"), XmlIgnore()> Public Property Font() As System.Drawing.Font
        Get
            Return Me._font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Me._font = Value
        End Set
    End Property

    <Description("The Shape Text Color."), NotifyParentProperty(True), Category("Report Text"), XmlIgnore(), Browsable(True)> Public Property Color() As System.Drawing.Color
        Get
            Return Me._color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me._color = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here derives this string from Font or Font from it, so the two must be kept in step
    ''' by callers.
    ''' </summary>
    <Browsable(False)> Public Property FontString() As String
        Get
            Return Me._fontString
        End Get
        Set(ByVal Value As String)
            Me._fontString = Value
        End Set
    End Property

    <Browsable(False)> Public Property ColorString() As String
        Get
            ' Computed from the color on every read. A known color such as Color.Red gives its
            ' name, "Red". FromArgb(128, 255, 0, 0) gives "#FF0000", so alpha is not carried
            ' through.
            Return ColorTranslator.ToHtml(Me._color)
        End Get
        Set(ByVal Value As String)
            ' Parses the HTML form back into the color field. An unparseable string makes FromHtml
            ' throw, and the color stays unchanged.
            Me._color = ColorTranslator.FromHtml(Value)
        End Set
    End Property

    ''' <summary>
    ''' Through the base converter, this string becomes the collapsed row's text in the grid. A
    ''' Nothing Content yields Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Content
    End Function

End Class
<System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Public Class TextPropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Validates the converter's license once, before its first use.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(TextPropertiesConverter))
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Conversions are left to the base converter. Values are
    ''' edited through the expanded child properties.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return MyBase.CanConvertTo(context, destinationType)
    End Function
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
