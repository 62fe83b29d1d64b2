' Holds the settings for a linear gradient fill (two colours, a start and end alpha, an end-colour
' position and a LinearGradientMode) and raises PropertyChanged when the visible settings change.
' Each colour is kept twice. One copy is a Color field that the property grid edits. The other is
' an HTML string that XML serialization writes, because the Color properties carry XmlIgnore while
' the string properties stay public and read/write. Setting either form rewrites the other through
' ColorTranslator. The TypeConverter attribute names GradientConverter, whose
' ExpandableObjectConverter base lets the property grid unfold a Gradient into these
' sub-properties.
Imports MIROVAN.EnhControls
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
<TypeConverter(GetType(GradientConverters.GradientConverter))> _
Public Class Gradient
    Inherits BaseProperties

#Region "Events"
    ''' <summary>
    ''' Raised only through OnChanged and always with an empty property name, so a listener learns
    ''' that something changed but not what, and has to reread the properties it uses.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
#End Region

#Region "Private Properties"
    Private _intAlphaStart As Integer
    ''' <summary>
    ''' The two colour strings mirror _clrFromColor and _clrToColor as ColorTranslator HTML text,
    ''' and every public property setter on either side rewrites its partner.
    ''' </summary>
    Private _strStartColor As String
    Private _strEndColor As String
    Private _clrFromColor As Color
    Private _clrToColor As Color
    Private _sngEndPosition As Single
    Private _intEndAlpha As Integer
    Private _enmGradientStyle As System.Drawing.Drawing2D.LinearGradientMode
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Leaves every field at its default: colours Empty, strings Nothing, both alphas 0, and style
    ''' 0, which is LinearGradientMode.Horizontal and so equals the DefaultValue on Style.
    ''' </summary>
    Public Sub New()

    End Sub
  
    ''' <summary>
    ''' EndAlpha starts at 0 and EndColorPosition at 1.0, the top of its [0..1] range. The
    ''' parameterless constructor leaves the position at 0. Colour strings are set from the colours.
    ''' </summary>
    Public Sub New(ByVal fc As Color, ByVal tc As Color, ByVal gdts As System.Drawing.Drawing2D.LinearGradientMode)
        _clrFromColor = fc
        _clrToColor = tc
        ' ToHtml keeps only red, green and blue. Color.FromArgb(128, 255, 0, 0) becomes "#FF0000",
        ' which FromHtml reads back as opaque red, so transparency travels separately in Alpha and
        ' EndAlpha.
        _strStartColor = ColorTranslator.ToHtml(fc)
        _strEndColor = ColorTranslator.ToHtml(tc)
        _enmGradientStyle = gdts
        _intEndAlpha = 0
        _sngEndPosition = 1.0
    End Sub
    
    ''' <summary>
    ''' Assigns Enabled, inherited from BaseProperties, before the colour, alpha, position and style
    ''' fields.
    ''' </summary>
    Public Sub New(ByVal e As Boolean, ByVal fc As Color, ByVal tc As Color, ByVal gdts As System.Drawing.Drawing2D.LinearGradientMode)
        Me.Enabled = e
        _clrFromColor = fc
        _clrToColor = tc
        _intEndAlpha = 0
        _sngEndPosition = 1.0
        _enmGradientStyle = gdts
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Returns or sets the Start Color.
    ''' </summary>
    <Browsable(True)> _
    <NotifyParentProperty(True)> _
      <XmlIgnore()> _
    <Description("The Start Color of the Shape Gradient.")> _
   <DisplayName("Start Color")> _
    Public Property StartColor() As Color
        Get
            Return Me._clrFromColor
        End Get
        Set(ByVal Value As Color)
            ' Both fields are written before OnChanged, so a listener reading StartColor or
            ' StartColorString during the event already sees the new colour.
            Me._clrFromColor = Value
            Me._strStartColor = ColorTranslator.ToHtml(Value)
            OnChanged()
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid but not marked XmlIgnore, so this string is what XML
    ''' serialization writes and reads for the start colour.
    ''' </summary>
    <Browsable(False)> _
    Public Property StartColorString() As String
        Get
            Return Me._strStartColor
        End Get
        Set(ByVal Value As String)
            ' The string is stored before parsing, so text FromHtml cannot read makes it throw
            ' after _strStartColor has changed while _clrFromColor keeps the old colour; unlike
            ' StartColor, no PropertyChanged is raised here.
            Me._strStartColor = Value
            Me._clrFromColor = ColorTranslator.FromHtml(Me._strStartColor)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the End Color Position
    ''' </summary>
    ''' <remarks>Value should be between 0.0 and 1.0</remarks>
    <Category("Gradient Brush")> _
       <Description("The Linear Gradient Brush End Color Position [0..1])")> _
       <DisplayName("End Color Position")> _
    Public Property EndColorPosition() As Single
        Get
            Return Me._sngEndPosition
        End Get
        Set(ByVal Value As Single)
            ' Any Single is stored as given, including values outside [0..1].
            Me._sngEndPosition = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the End Color.
    ''' </summary>
    <XmlIgnore()> _
      <NotifyParentProperty(True)> _
    <Browsable(True)> _
    <Description("The End Color of the Shape Gradient.")> _
   <DisplayName("End Color")> _
    Public Property EndColor() As Color
        Get
            Return Me._clrToColor
        End Get
        Set(ByVal Value As Color)
            Me._clrToColor = Value
            Me._strEndColor = ColorTranslator.ToHtml(Value)
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Return or Sets the Start Alpha or Trasparency value
    ''' </summary>
    <Category("Gradient Brush")> _
   <Description("The Linear Gradient Brush Color Trasparency")> _
   Public Overridable Property Alpha() As Integer
        Get
            Return Me._intAlphaStart
        End Get
        Set(ByVal Value As Integer)
            ' Stored without clamping; unlike the colours, the alpha has no string twin and is
            ' serialized directly as an Integer.
            Me._intAlphaStart = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the End Alpha or Trasparency value
    ''' </summary>
    <Category("Gradient Brush")> _
    <Description("The Linear Gradient Brush End Color Trasparency")> _
       <DisplayName("End Alpha")> _
    Public Property EndAlpha() As Integer
        Get
            Return Me._intEndAlpha
        End Get
        Set(ByVal Value As Integer)
            Me._intEndAlpha = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as StartColorString: hidden from the grid, carried by XML serialization, and
    ''' raising no event when set.
    ''' </summary>
    <Browsable(False)> _
    Public Property EndColorString() As String
        Get
            Return Me._strEndColor
        End Get
        Set(ByVal Value As String)
            Me._strEndColor = Value
            Me._clrToColor = ColorTranslator.FromHtml(Me._strEndColor)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the Gradient style.
    ''' </summary>
    <NotifyParentProperty(True)> _
    <Browsable(True)> _
    <Description("The Style of the Shape Gradient.")> _
    <DefaultValue(Drawing2D.LinearGradientMode.Horizontal)> _
    Public Property Style() As System.Drawing.Drawing2D.LinearGradientMode
        Get
            ' Because Horizontal is the enum's zero value, a freshly built Gradient already holds
            ' the default, and a designer does not persist an unchanged style.
            Return Me._enmGradientStyle
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            Me._enmGradientStyle = Value
            OnChanged()
        End Set
    End Property

    ''' <summary>
    ''' Property changed routine.
    ''' </summary>
    Public Sub OnChanged()
        ' Called by the Color, alpha, position and style setters, but not by the string setters;
        ' being public, callers can also raise the event directly.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
    End Sub
#End Region
End Class

Namespace Global.GradientConverters
''' <summary>
''' Has no members of its own, so it behaves exactly like its ExpandableObjectConverter base.
''' </summary>
Friend Class GradientConverter
    Inherits ExpandableObjectConverter

    Public Sub New()

    End Sub
End Class
End Namespace
