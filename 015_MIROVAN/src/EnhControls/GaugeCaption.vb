' Holds one text caption for a gauge: a name, text, an integer left/top position, a font and a
' color. These are plain properties that a PropertyGrid can edit and an XmlSerializer can save.
' Font and Color are marked XmlIgnore, so XML round trips go through the hidden FontString and
' HTMLColor properties. Those read and write the same r_Font and r_Color fields. The TypeConverter
' attribute lets a property grid show a caption as an expandable set of sub-properties.
Imports System.Drawing
Imports System
Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Globalization

Namespace EnhControls
''' <summary>
''' Gauge Caption Class
''' </summary>
<Serializable()> _
<XmlType(TypeName:="GaugeCaption")> _
<XmlRoot("GaugeCaption")> _
<TypeConverter(GetType(GaugePropertiesConverter))> Public Class GaugeCaption

    ''' <summary>
    ''' Empty Contrustor
    ''' </summary>
    Public Sub New()
    End Sub

    Private r_Name As String
    ''' <summary>
    ''' Name of the Object
    ''' </summary>
    <Category("Caption"), _
    Description("The Name of the Caption."), _
    DisplayName("Name")> Public Property Name As String
        Get
            Return r_Name
        End Get
        Set(ByVal value As String)
            r_Name = value
        End Set
    End Property

    Private r_Text As String
    ''' <summary>
    ''' Text Content
    ''' </summary>
    <Category("Caption"), _
    Description("The Text Content of the Caption."), _
    DisplayName("Text")> Public Property Text As String
        Get
            Return r_Text
        End Get
        Set(ByVal value As String)
            r_Text = value
        End Set
    End Property

    ''' <summary>
    ''' Left and Top start at zero, and their setters store any integer unchecked, including
    ''' negative values.
    ''' </summary>
    Private r_Left As Integer = 0
    ''' <summary>
    ''' Left Position
    ''' </summary>
    <Category("Position"), _
    Description("The Left Position of the Caption Text."), _
    DisplayName("Left")> Public Property Left As Integer
        Get
            Return r_Left
        End Get
        Set(ByVal value As Integer)
            r_Left = value
        End Set
    End Property

    Private r_Top As Integer = 0
    ''' <summary>
    ''' Top Position
    ''' </summary>
    <Category("Position"), _
    Description("The Top Position of the Caption Text."), _
    DisplayName("Top")> Public Property Top As Integer
        Get
            Return r_Top
        End Get
        Set(ByVal value As Integer)
            r_Top = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field shared by Font and FontString; it stays Nothing until one of those setters
    ''' runs.
    ''' </summary>
    Private r_Font As Font
    ''' <summary>
    ''' Font
    ''' </summary>
    <XmlIgnore()> _
    <Category("Style"), _
    Description("The Font of the Caption."), _
    DisplayName("Font")> Public Property Font As Font
        Get
            Return r_Font
        End Get
        Set(ByVal value As Font)
            r_Font = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field shared by Color and HTMLColor; a new caption starts with the default Color
    ''' structure value.
    ''' </summary>
    Private r_Color As Color
    ''' <summary>
    ''' Color
    ''' </summary>
    <XmlIgnore()> _
    <Category("Style"), _
    Description("The Text Color."), _
    DisplayName("Color")> Public Property Color As Color
        Get
            Return r_Color
        End Get
        Set(ByVal value As Color)
            r_Color = value
        End Set
    End Property

    ''' <summary>
    ''' For XML (in HTML format)
    ''' </summary>
    <Browsable(False)> Public Property HTMLColor As String
        Get
            ' ColorTranslator.ToHtml writes known colors by name and others as #RRGGBB, so only
            ' red, green and blue carry through XML; FromHtml in the setter parses either form
            ' back into r_Color.
            Return ColorTranslator.ToHtml(r_Color)
        End Get
        Set(ByVal value As String)
            r_Color = ColorTranslator.FromHtml(value)
        End Set
    End Property

    ''' <summary>
    ''' For XML
    ''' </summary>
    <Browsable(False)> Public Property FontString As String
        Get
            ' A caption without a font gives Nothing here, which XmlSerializer leaves out of the
            ' output instead of writing an element.
            If r_Font Is Nothing Then
                Return Nothing
            End If
            ' Size is formatted with the invariant culture, so a 9.75 point font is written as
            ' 9.75 whatever the machine's decimal separator; the font's Style value follows as the
            ' third comma-separated part.
            Return r_Font.Name & "," & r_Font.Size.ToString(CultureInfo.InvariantCulture) & "," & r_Font.Style
        End Get
        Set(ByVal value As String)

            ' Limiting the split to three parts keeps everything after the second comma in fs(2),
            ' so a style part that contains its own comma, such as "Bold, Italic", stays whole.
            Dim fs() As String = value.Split(New Char() {","c}, 3)
            r_Font = New Font(fs(0), Single.Parse(fs(1), CultureInfo.InvariantCulture))

            ' Only the exact strings "Bold, Italic", "Bold" and "Italic" pick a style; any other
            ' third part, including other FontStyle combinations, gives a regular font. Example:
            ' "Arial,9.75,Bold" yields Arial at 9.75 points in bold.
            Select Case fs(2)
                Case "Bold, Italic"
                    r_Font = New Font(fs(0), Single.Parse(fs(1), CultureInfo.InvariantCulture), FontStyle.Bold Or FontStyle.Italic)
                Case "Bold"
                    r_Font = New Font(fs(0), Single.Parse(fs(1), CultureInfo.InvariantCulture), FontStyle.Bold)
                Case "Italic"
                    r_Font = New Font(fs(0), Single.Parse(fs(1), CultureInfo.InvariantCulture), FontStyle.Italic)
                Case Else
                    r_Font = New Font(fs(0), Single.Parse(fs(1), CultureInfo.InvariantCulture))
            End Select


        End Set
    End Property

End Class
End Namespace
