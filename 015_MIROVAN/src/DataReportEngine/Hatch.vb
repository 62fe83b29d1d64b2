' Holds the settings for a hatch fill: a pen color, a background color and a HatchStyle, with
' Enabled inherited from BaseProperties. EnhShape passes its Hatch to Gradient.BrushE for every
' fill. Each color is kept both as a Color for drawing and as an HTML string for serialization,
' and setting either form updates the other.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Namespace DataReportEngine

    ''' <summary>
    ''' This attribute routes designer string conversion for Hatch through HatchConverter.
    ''' </summary>
    <Serializable(), System.ComponentModel.TypeConverter(GetType(Converters.HatchConverter))> _
    Public Class Hatch
        Inherits BaseProperties

#Region "Private Parts"
        ''' <summary>
        ''' The string and Color fields form pairs, and each color setter below writes both members
        ''' of its pair.
        ''' </summary>
        Private _PenColor As String
        Private _BackColor As String
        Private _PenBrushColor As Color
        Private _BackBrushColor As Color
        Private _Style As HatchStyle

#End Region

#Region "Shared Events"
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' A new hatch is disabled. Its colors stay unset and Style keeps the enum's zero value,
        ''' HatchStyle.Horizontal.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            MyBase.Enabled = False
        End Sub

        ''' <summary>
        ''' Supplying colors and a style makes the hatch enabled; the four-argument overload lets
        ''' the caller choose Enabled.
        ''' </summary>
        Public Sub New(ByVal PenColor As Color, ByVal BackColor As Color, ByVal HStyle As HatchStyle)
            MyBase.New()
            MyBase.Enabled = True
            Me.PenColor = PenColor
            Me.BackColor = BackColor
            Me.Style = HStyle
        End Sub

        Public Sub New(ByVal Visible As Boolean, ByVal PenColor As Color, ByVal BackColor As Color, ByVal HStyle As HatchStyle)
            MyBase.New()
            MyBase.Enabled = Visible
            Me.PenColor = PenColor
            Me.BackColor = BackColor
            Me.Style = HStyle

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Excluded from XML serialization, with PenColorString carrying the value.
        ''' GetHTMLColorString drops alpha, so a pen color with alpha 128 comes back with alpha 255
        ''' after a trip through the string.
        ''' </summary>
        <Browsable(True), Description("The Pen Color for the Shape Hatch."), _
             NotifyParentPropertyAttribute(True), System.Xml.Serialization.XmlIgnore(), DisplayName("Pen Color")> _
        Public Property PenColor As Color
            Get
                Return _PenBrushColor
            End Get
            Set(ByVal value As Color)
                _PenColor = EnhShape.GetHTMLColorString(value)
                _PenBrushColor = value
            End Set
        End Property
        <Browsable(False)>
        Public Property PenColorString As String
            Get
                Return _PenColor
            End Get
            Set(ByVal value As String)
                _PenColor = value
                ' ColorTranslator.FromHtml turns the stored string back into the Color used for
                ' drawing, and it throws on a string it cannot parse.
                _PenBrushColor = ColorTranslator.FromHtml(value)
            End Set
        End Property
        ''' <summary>
        ''' Split the same way as PenColor: this Color is for drawing, and BackColorString is the
        ''' serialized form.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore(), Browsable(True), Description("The Back Color for the Shape Hatch."), _
             NotifyParentPropertyAttribute(True), DisplayName("Back Color")> Public Property BackColor As Color
            Get
                Return _BackBrushColor
            End Get
            Set(ByVal value As Color)
                _BackColor = EnhShape.GetHTMLColorString(value)
                _BackBrushColor = value
            End Set
        End Property
        <Browsable(False)>
        Public Property BackColorString As String

            Get
                Return _BackColor
            End Get
            Set(ByVal value As String)
                _BackColor = value
                _BackBrushColor = ColorTranslator.FromHtml(value)
            End Set
        End Property

        <Browsable(True), Description("The Style for the Shape Hatch."), _
             NotifyParentPropertyAttribute(True), DisplayName("Style")> _
        Public Property Style As HatchStyle
            Get
                Return _Style
            End Get
            Set(ByVal value As HatchStyle)
                _Style = value
            End Set
        End Property

#End Region

    End Class
End Namespace
