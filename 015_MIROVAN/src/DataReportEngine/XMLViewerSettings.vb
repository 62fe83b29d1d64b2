' Holds five colours for the parts of XML syntax, shown as an expandable object in a property
' grid. It renders them as RTF colour-table entries in the order element, value, attribute key,
' attribute value, tag. The ID constants number the same parts 1 to 5 in that order.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Xml
Imports MIROVAN.DataReportEngine
Namespace DataReportEngine
  <TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
  <Serializable()> _
  Public Class XMLViewerSettings

#Region " Properties "

    Public Const ElementID As Integer = 1
    Public Const ValueID As Integer = 2
    Public Const AttributeKeyID As Integer = 3
    Public Const AttributeValueID As Integer = 4
    Public Const TagID As Integer = 5

#End Region

#Region " Methods "

    ''' <summary>
    ''' A new instance holds Color.Empty in every property, which ToRtfFormatString renders as
    ''' \red0\green0\blue0 until SetDefaults is called.
    ''' </summary>
    Public Sub SetDefaults()
      Me.ElementColor = Color.Blue
      Me.ValueColor = Color.Black
      Me.AttributeKeyColor = Color.Red
      Me.AttributeValueColor = Color.Fuchsia
      Me.TagColor = Color.DarkRed
    End Sub
    Public Property ElementColor As Color
    Public Property ValueColor As Color
    Public Property AttributeKeyColor As Color
    Public Property AttributeValueColor As Color
    Public Property TagColor As Color

    Public Function ToRtfFormatString() As String

      Return GetColorString(Me.ElementColor) + GetColorString(Me.ValueColor) + GetColorString(Me.AttributeKeyColor) + GetColorString(Me.AttributeValueColor) + GetColorString(Me.TagColor)

        End Function

    Private Shared Function GetColorString(ByVal color As Color) As String

      ' Example: Color.Red gives "\red255\green0\blue0;".
      Return "\red" + CStr(color.R) + "\green" + CStr(color.G) + "\blue" + CStr(color.B) + ";"

    End Function

    ''' <summary>
    ''' The tree node's caption becomes node.Name, e.g. "#text" for a text node.
    ''' </summary>
    Public Sub SetNodeType(ByVal node As XmlNode, ByVal treeNode As TreeNode)

      ' set the name
      treeNode.Text = node.Name

      select case node.NodeType

        case XmlNodeType.Element




      end select


    End Sub

        Public Overrides Function ToString() As String

    End Function

#End Region

    End Class

End Namespace
