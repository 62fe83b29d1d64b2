#Region " Imports "

Imports System.Drawing.Color
Imports System.ComponentModel
Imports System.Xml

#End Region

Namespace EnhControls
''' <summary>
''' Provides Xml Viewer Settings used to
''' display xml language for a control.
''' </summary>
''' <remarks>
''' Contains several properties used
''' for formatting a xml string
''' </remarks>
<System.Serializable(), _
TypeConverter(GetType(ExpandableObjectConverter))> _
Public Class XMLViewerSettings

    ''' <summary>
    ''' These IDs are the color indexes produced by ToRtfFormatString, so \cf1 is the element color
    ''' and \cf5 is the tag color.
    ''' </summary>
    Public Const ElementID = 1
    Public Const ValueID = 2

    Public Const AttributeKeyID = 3
    Public Const AttributeValueID = 4

    Public Const TagID = 5

    ''' <summary>
    ''' Automatically sets the
    ''' XMLViewer Default Colors
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()

        ' Colors are filled at construction, so a new instance always has all five set.
        Call SetDefaults()

    End Sub

    ''' <summary>
    ''' Automatically set the defaults
    ''' for the Xml Viewer Colors
    ''' </summary>
    ''' <remarks></remarks>
    Sub SetDefaults()

        ' Negative values set the high alpha byte. ToRtfFormatString drops alpha and keeps only R,
        ' G and B.
        [ElementColor] = Color.FromArgb(-16776961)
        [ValueColor] = Color.FromArgb(-12582848)
        [AttributeKeyColor] = Color.FromArgb(-16777077)
        [AttributeValueColor] = Color.FromArgb(-3355444)
        [TagColor] = Color.FromArgb(-16711681)

    End Sub

    Private [clrElement], [clrValue], [clrAttrKey], _
            [clrAttrValue], [clrTag] As Color


    ''' <summary>
    ''' Element Tag Color
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [ElementColor]() As Color
        Get
            Return Me.clrElement
        End Get
        Set(ByVal Value As Color)
            Me.clrElement = Value
        End Set
    End Property
    ''' <summary>
    ''' Value Inside the Xml Element Tag
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [ValueColor]() As Color
        Get
            Return Me.clrValue
        End Get
        Set(ByVal Value As Color)
            Me.clrValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Attribute Key Name
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [AttributeKeyColor]() As Color
        Get
            Return Me.clrAttrKey
        End Get
        Set(ByVal Value As Color)
            Me.clrAttrKey = Value
        End Set
    End Property
    ''' <summary>
    ''' Attribute Key Value
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [AttributeValueColor]() As Color
        Get
            Return Me.clrAttrValue
        End Get
        Set(ByVal Value As Color)
            Me.clrAttrValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Inbetween Opening and Closing
    ''' Tags
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [TagColor]() As Color
        Get
            Return Me.clrTag
        End Get
        Set(ByVal Value As Color)
            Me.clrTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Formats the value to a
    ''' RTF(Rich Text Format) FrontColor
    ''' String
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>The colors are ordered by their IDs</remarks>
    Public Function ToRtfFormatString() As String

        ' Doubled braces are String.Format escapes. The empty entry after "colortbl " is index 0,
        ' the automatic color, so the five colors take indexes 1 to 5 in ID order. R=0, G=0, B=255
        ' becomes "\red0\green0\blue255;". Reordering the arguments would break the ID mapping.
        Return _
        String.Format("{{\colortbl ;\red{0}\green{1}\blue{2};\red{3}\green{4}\blue{5};\red{6}\green{7}\blue{8};\red{9}\green{10}\blue{11};\red{12}\green{13}\blue{14};}}",
            Me.clrElement.R,
            Me.clrElement.G,
            Me.clrElement.B,
            Me.clrValue.R,
            Me.clrValue.G,
            Me.clrValue.B,
            Me.clrAttrKey.R,
            Me.clrAttrKey.G,
            Me.clrAttrKey.B,
            Me.clrAttrValue.R,
            Me.clrAttrValue.G,
            Me.clrAttrValue.B,
            Me.clrTag.R,
            Me.clrTag.G,
            Me.clrTag.B)

    End Function

    ''' <summary>
    ''' Used with the Treeview control,
    ''' allows the control to change node types
    ''' based on connotation
    ''' </summary>
    ''' <param name="NodeType"></param>
    ''' <param name="xmlNode"></param>
    ''' <remarks></remarks>
    Public Sub [SetNodeType](ByVal [NodeType] As System.Xml.XmlNode, _
                             ByVal [xmlNode] As System.Windows.Forms.TreeNode)


    End Sub

    ''' <summary>
    ''' Returns the identifying string
    ''' object as the class type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' ExpandableObjectConverter shows this text as the collapsed value in a property grid.
        Return Me.GetType().ToString
    End Function

End Class
End Namespace
