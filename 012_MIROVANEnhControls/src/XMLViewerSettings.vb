' Holds the five colours an XML view uses and turns them into an RTF header whose colour table
' lines up with the index constants, so RTF text can switch colour with \cf and a constant. A new
' instance gets the default colours first, and the properties can replace them before
' ToRtfFormatString is read. SetNodeType colours tree nodes by their XML node type.
Imports System.ComponentModel
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Runtime.CompilerServices

<TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter)), _
LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), _
Serializable()> _
Public Class XMLViewerSettings

    ''' <summary>
    ''' These are indices into the colour table that ToRtfFormatString writes. Entry 0 is the empty
    ''' default before the first semicolon, so these must stay 1 to 5, in the order the entries are
    ''' appended.
    ''' </summary>
    Public Const ElementID As Integer = 1
    Public Const ValueID As Integer = 2
    Public Const AttributeKeyID As Integer = 3
    Public Const AttributeValueID As Integer = 4
    Public Const TagID As Integer = 5

#Region "Constructor(s)"

    Shared Sub New()
        LicenseManager.Validate(GetType(XMLViewerSettings))
    End Sub

    ''' <summary>
    ''' Setting defaults here means every colour field holds a usable value before any caller reads
    ''' the properties or builds the RTF header.
    ''' </summary>
    Public Sub New()
        Me.SetDefaults()

    End Sub

#End Region

    Private clrElement As System.Drawing.Color
    Private clrValue As System.Drawing.Color
    Private clrAttributeKey As System.Drawing.Color
    Private clrAttributeValue As System.Drawing.Color
    Private clrTag As System.Drawing.Color

    ''' <summary>
    ''' This is public, so a caller can restore the default colours after changing them.
    ''' </summary>
    Public Sub SetDefaults()

        Me.ElementColor = Color.Green
        Me.ValueColor = Color.Black
        Me.AttributeKeyColor = Color.DarkSlateGray
        Me.AttributeValueColor = Color.Gray
        Me.TagColor = Color.Blue

    End Sub

    Public Property ElementColor() As System.Drawing.Color
        Get
            Return clrElement

        End Get
        Set(ByVal value As System.Drawing.Color)
            clrElement = value

        End Set

    End Property

    Public Property ValueColor() As System.Drawing.Color
        Get
            Return clrValue

        End Get
        Set(ByVal value As System.Drawing.Color)
            clrValue = value

        End Set

    End Property

    Public Property AttributeKeyColor() As System.Drawing.Color
        Get
            Return clrAttributeKey

        End Get
        Set(ByVal value As System.Drawing.Color)
            clrAttributeKey = value

        End Set

    End Property

    Public Property AttributeValueColor() As System.Drawing.Color
        Get
            Return clrAttributeValue

        End Get
        Set(ByVal value As System.Drawing.Color)
            clrAttributeValue = value

        End Set

    End Property

    Public Property TagColor() As System.Drawing.Color
        Get
            Return clrTag

        End Get
        Set(ByVal value As System.Drawing.Color)
            clrTag = value

        End Set

    End Property

    Public Function ToRtfFormatString() As String
        Dim strRtf As String

        ' The RTF group's opening brace stays unclosed here, so the caller must append the closing
        ' brace after its body, as BuildRtf does at the root.
        strRtf = "{\rtf1\ansi\deff0" & Chr(13)
        strRtf &= "{\fonttbl{\f0\froman\fprq2\fcharset0 "
        'Here i can set the Font must be equal to the font of LeftRichTextBox and RightRichTextbox

        strRtf &= "Arial;}}" & Chr(13)
        strRtf &= "{\colortbl"
        ' Each entry is written from the colour's RGB bytes; for example, the default Color.Green
        ' gives ";\red0\green128\blue0" as entry 1.
        strRtf &= ";\red" & ElementColor.R & "\green" & ElementColor.G & "\blue" & ElementColor.B
        strRtf &= ";\red" & ValueColor.R & "\green" & ValueColor.G & "\blue" & ValueColor.B
        strRtf &= ";\red" & AttributeKeyColor.R & "\green" & AttributeKeyColor.G & "\blue" & AttributeKeyColor.B
        strRtf &= ";\red" & AttributeValueColor.R & "\green" & AttributeValueColor.G & "\blue" & AttributeValueColor.B
        strRtf &= ";\red" & TagColor.R & "\green" & TagColor.G & "\blue" & TagColor.B
        ' The trailing semicolon ends the last entry, Tag at index 5, before the table's brace
        ' closes.
        strRtf &= ";}" & Chr(13)

        Return strRtf

    End Function

    Public Sub SetNodeType(ByVal xmlNode As XmlNode, ByVal tNode As TreeNode)

        ' Only CDATA, comment and document nodes get a colour here; any other node type keeps the
        ' tree node's current ForeColor.
        Select Case xmlNode.NodeType
            Case XmlNodeType.CDATA
                tNode.ForeColor = Color.CadetBlue

            Case XmlNodeType.Comment
                tNode.ForeColor = Color.DarkGreen

            Case XmlNodeType.Document ' I dont think this one is necessary.
                tNode.ForeColor = Color.Black

        End Select

    End Sub

    Public Overrides Function ToString() As String

        Return Nothing

    End Function

End Class
