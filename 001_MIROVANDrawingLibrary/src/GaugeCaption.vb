' Holds a gauge caption's name, text, position, font and color, edited in a property grid through
' GaugePropertiesConverter. Font and Color are left out of XML serialization, so their string
' forms go through FontString and HTMLColor instead, which the grid hides. Color and HTMLColor
' share one pair of fields, and setting either updates both the string and the Color value.
' FontString turns the font into text and back with the framework's Font TypeConverter.
Imports System.ComponentModel
Imports System.Drawing
<Serializable(), _
TypeConverter(GetType(GaugePropertiesConverter)), _
System.Xml.Serialization.XmlRoot("GaugeCaption"), _
System.Xml.Serialization.XmlType("GaugeCaption")> _
Public Class GaugeCaption
    Inherits Element

    ''' <summary>
    ''' String form of the color, kept in step with cColor by both color setters.
    ''' </summary>
    Private m_Color As String
    Private cColor As System.Drawing.Color
    Private m_Font As System.Drawing.Font

    Public Sub New()
        MyBase.New()
        ' Setting the color through the property also fills the string field, so HTMLColor has a
        ' value from construction on.
        Me.Color = System.Drawing.Color.Black
    End Sub

#Region " Properties "
    <DisplayName("Name"), _
    Category("Caption"), _
    Description("The Name of the Caption.")> _
    Public Property Name() As String

    <DisplayName("Text"), _
    Category("Caption"), _
    Description("The Text Content of the Caption."), _
    Editor(GetType(FieldSelector), _
    GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Text() As String

    <DisplayName("Left"), _
    Category("Position"), _
    Description("The Left Position of the Caption Text.")> _
    Public Property Left() As Integer

    <DisplayName("Top"), _
    Category("Position"), _
    Description("The Top Position of the Caption Text.")> _
    Public Property Top() As Integer

    <DisplayName("Font"), _
    Category("Style"), _
    Description("The Font of the Caption."), _
    System.Xml.Serialization.XmlIgnore()> _
    Public Property Font() As System.Drawing.Font
        Set(ByVal value As System.Drawing.Font)
            Me.m_Font = value
        End Set
        Get
            Return Me.m_Font
        End Get
    End Property

    <DisplayName("Color"), _
    Category("Style"), _
    Description("The Text Color."), _
    System.Xml.Serialization.XmlIgnore()> _
    Public Property Color() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            ' Both fields are written together so the serialized string and the drawn color agree.
            Me.m_Color = Util.GetHTMLColorString(value)
            Me.cColor = value
        End Set
        Get
            Return Me.cColor
        End Get
    End Property

    <Browsable(False)> _
    Public Property HTMLColor() As String
        Set(ByVal value As String)
            Me.m_Color = value
            ' The string is stored before it is parsed; if FromHtml throws on text it cannot read,
            ' the exception reaches the caller.
            Me.cColor = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
        Get
            Return Me.m_Color
        End Get
    End Property

    <Browsable(False)> _
    Public Property FontString() As String
        Set(ByVal value As String)
            ' A null or empty string leaves the current font unchanged, which matches the empty
            ' string the getter returns when there is no font.
            If Not String.IsNullOrEmpty(value) Then
                Try
                    Dim cv As System.ComponentModel.TypeConverter
                    cv = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                    ' If the string cannot be parsed, the exception is swallowed and the previous
                    ' font stays in place.
                    Me.m_Font = CType(cv.ConvertFromString(value), System.Drawing.Font)
                Catch ex As Exception
                End Try
            End If
        End Set
        Get
            ' With no font the getter returns an empty string rather than Nothing.
            If Not m_Font Is Nothing Then
                Dim cv As System.ComponentModel.TypeConverter
                cv = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                Return cv.ConvertToString(m_Font)
            Else
                Return String.Empty
            End If
        End Get
    End Property
#End Region

End Class
