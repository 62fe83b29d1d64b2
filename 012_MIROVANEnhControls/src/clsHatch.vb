' Holds a hatch fill's pen colour, back colour and HatchStyle, and raises PropertyChanged from the
' Color and style setters. Each colour is kept both as a Color, edited in the property grid but
' excluded from XML serialization, and as an HTML string, hidden from the grid but serialized.
' Every property setter converts with ColorTranslator to keep the pair in step. HatchConverter,
' named in the TypeConverter attribute, makes the grid show a Hatch as an expandable set of these
' properties.
Imports MIROVAN.EnhControls
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> _
<TypeConverter(GetType(HatchConverters.HatchConverter))> _
Public Class Hatch
    Inherits BaseProperties

#Region "Events"
    ''' <summary>
    ''' Raised with an empty property name from PenColor, BackColor and Style; the string setters
    ''' never raise it.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
#End Region

#Region "Private Properties"
    ''' <summary>
    ''' The pen and back colours each have a Color field and an HTML string, and each property
    ''' setter on one side rewrites the other.
    ''' </summary>
    Private _strPenColor As String
    Private _strBackColor As String
    Private _clrPenColor As Color
    Private _clrBackColor As Color
    Private _enmHatchStyle As System.Drawing.Drawing2D.HatchStyle
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Leaves the colours Empty, the strings Nothing and the style at HatchStyle value 0.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fields are assigned directly and no event is raised. Both colour strings are set from
    ''' the given colours.
    ''' </summary>
    Public Sub New(ByVal pc As Color, ByVal bc As Color, ByVal ht As System.Drawing.Drawing2D.HatchStyle)
        _clrPenColor = pc
        _strPenColor = ColorTranslator.ToHtml(pc)
        _clrBackColor = bc
        _strBackColor = ColorTranslator.ToHtml(bc)
        _enmHatchStyle = ht
    End Sub


    ''' <summary>
    ''' Assigns Enabled, inherited from BaseProperties, and then the colour and style fields
    ''' directly, raising no event.
    ''' </summary>
    Public Sub New(ByVal e As Boolean, ByVal pc As Color, ByVal bc As Color, ByVal ht As System.Drawing.Drawing2D.HatchStyle)
        Me.Enabled = e
        _clrPenColor = pc
        _clrBackColor = bc
        _enmHatchStyle = ht
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Returns or sets the Pen Color.
    ''' </summary>
    <XmlIgnore()> _
     <Browsable(True)> _
     <Description("The Pen Color for the Shape Hatch.")> _
    <NotifyParentProperty(True)> _
    <DisplayName("Pen Color")> _
    Public Property PenColor() As Color
        Get
            Return Me._clrPenColor
        End Get
        Set(ByVal Value As Color)
            Me._clrPenColor = Value
            ' ToHtml keeps only red, green and blue, so a semi-transparent pen colour comes back
            ' opaque after XML serialization: Color.FromArgb(64, 0, 0, 255) is written as
            ' "#0000FF".
            Me._strPenColor = ColorTranslator.ToHtml(Value)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property

    <Browsable(False)> _
    Public Property PenColorString() As String
        Get
            Return Me._strPenColor
        End Get
        Set(ByVal Value As String)
            ' The string is stored before parsing, so text FromHtml cannot read makes it throw
            ' with the string already changed; even a successful set raises no PropertyChanged.
            Me._strPenColor = Value
            Me._clrPenColor = ColorTranslator.FromHtml(Me._strPenColor)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the Back Color.
    ''' </summary>
    <DisplayName("Back Color")> _
    <XmlIgnore()> _
      <NotifyParentProperty(True)> _
    <Browsable(True)> _
    <Description("The Back Color for the Shape Hatch.")> _
    Public Property BackColor() As Color
        Get
            Return Me._clrBackColor
        End Get
        Set(ByVal Value As Color)
            ' Same two-field update as PenColor, followed by the change event.
            Me._clrBackColor = Value
            Me._strBackColor = ColorTranslator.ToHtml(Value)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property
    <Browsable(False)> _
    Public Property BackColorString() As String
        Get
            Return Me._strBackColor
        End Get
        Set(ByVal Value As String)
            Me._strBackColor = Value
            Me._clrBackColor = ColorTranslator.FromHtml(Me._strBackColor)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the Hatching Style.
    ''' </summary>
    <DisplayName("Style")> _
    <NotifyParentProperty(True)> _
    <Browsable(True)> _
    <Description("The Style for the Shape Hatch.")> _
    Public Property Style() As System.Drawing.Drawing2D.HatchStyle
        Get
            Return Me._enmHatchStyle
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.HatchStyle)
            ' Any HatchStyle value, even one outside the defined members, is stored and announced
            ' without a check.
            Me._enmHatchStyle = Value
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(String.Empty))
        End Set
    End Property
#End Region
End Class

Namespace Global.HatchConverters
''' <summary>
''' Has no members of its own, so it behaves exactly like ExpandableObjectConverter.
''' </summary>
Friend Class HatchConverter
    Inherits ExpandableObjectConverter

    Public Sub New()

    End Sub
End Class
End Namespace
