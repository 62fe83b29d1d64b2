' ValueInRangeChangedEventArgs carries a single integer for an event about a value that falls in a
' range. GaugeRange describes one band of a gauge: the values from StartValue to EndValue drawn
' between InnerRadius and OuterRadius, with a color, an alpha and an optional gradient fill. As in
' GaugeCaption, Color is left out of XML and HTMLColor carries its string form, and both write the
' same two fields. GaugePropertiesConverter shows a range in a property grid as an expandable row.
Imports System.ComponentModel, System.Drawing

Public Class ValueInRangeChangedEventArgs

    Inherits EventArgs

    ''' <summary>
    ''' A public field rather than a property; handlers read it directly.
    ''' </summary>
    Public valueInRange As Integer

    Public Sub New(ByVal valueInRange As Integer)
        Me.valueInRange = valueInRange
    End Sub
End Class
<Serializable(), _
TypeConverter(GetType(GaugePropertiesConverter)), _
System.Xml.Serialization.XmlRoot("GaugeRange"), _
System.Xml.Serialization.XmlType("GaugeRange")> _
Public Class GaugeRange

    ''' <summary>
    ''' Created in the constructor, so Gradient is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Private m_Gradient As Gradient
    ''' <summary>
    ''' Starts fully opaque; the setter keeps it within 0 to 255.
    ''' </summary>
    Private m_Alpha As Integer = 255

    Private m_Color As String
    Private cColor As System.Drawing.Color

    ''' <summary>
    ''' A new range is enabled and has a fresh gradient, but until a color is set HTMLColor returns
    ''' Nothing and Color is the empty default.
    ''' </summary>
    Sub New()
        m_Gradient = New Gradient

        Me.Enabled = True
    End Sub

#Region " Properties "
    <DisplayName("Name"), _
   Category("Range"), _
   Description("The Name of the Range.")> _
   Public Property Name() As String

    <Category("Range"), _
    Description("Enables or Disables the Range."), _
    Browsable(True)> _
    Public Property Enabled() As Boolean

    <Category("Style"), _
    Browsable(True), _
   Description("The Color of the Range."), _
   System.Xml.Serialization.XmlIgnore()> _
   Public Property Color() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            ' Keeps the HTML string and the Color value in step so XML round-trips reproduce the
            ' same color.
            Me.m_Color = Util.GetHTMLColorString(value)
            Me.cColor = value
        End Set
        Get
            Return Me.cColor
        End Get
    End Property

    <DisplayName("Start"), Browsable(True), _
    Category("Values"), _
    Description("The Start Value of the Range, must be less than End Value.")> _
    Public Property StartValue() As Single

    <DisplayName("End"), Browsable(True), _
  Category("Values"), _
  Description("The End Value of the Range. Must be greater than Start Value.")> _
  Public Property EndValue() As Single

    <DisplayName("Inner"), _
    Category("Radius"), Browsable(True), _
    Description("The Inner Radius of the Range.")> _
    Public Property InnerRadius() As Integer

    <DisplayName("Outer"), Browsable(True), _
    Category("Radius"), _
    Description("The Outer Radius of the Range.")> _
    Public Property OuterRadius() As Integer

    <Browsable(False)> _
    Public Property HTMLColor() As String
        Set(ByVal value As String)
            Me.m_Color = value
            ' The string is stored before parsing, so a FromHtml exception leaves the new string
            ' with the old Color value.
            Me.cColor = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
        Get
            Return Me.m_Color
        End Get
    End Property

    <Category("Range"), _
    Description("Transparency")> _
    Public Property Alpha() As Integer
        Get
            Return Me.m_Alpha
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are clamped rather than rejected: 300 becomes 255 and -5 becomes
            ' 0.
            If value < 0 Then
                Me.m_Alpha = 0
            ElseIf value > 255 Then
                Me.m_Alpha = 255
            Else
                Me.m_Alpha = value
            End If
        End Set
    End Property

    <Category("Range"), _
    Description("The Range is Filled with a Gradient.")> _
    Public Property Gradient() As Gradient
        Get
            Return Me.m_Gradient
        End Get
        Set(ByVal value As Gradient)
            ' Stores the reference as given, so two ranges assigned the same Gradient share edits;
            ' Gradient.Copy gives an independent object.
            Me.m_Gradient = value
        End Set
    End Property
#End Region

End Class
