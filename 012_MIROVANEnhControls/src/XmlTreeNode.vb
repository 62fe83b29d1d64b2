Imports System.Xml

''' <summary>
''' A tree node that shows one XML node in XMLToTreeView: an element by its name, an attribute as
''' name="value", text, CDATA and comments by their value, each in the colour the viewer settings
''' give it.
''' </summary>
Public Class XmlTreeNode
    Inherits TreeNode

    Public Sub New(ByVal xmlNode As XmlNode, ByVal settings As XMLViewerSettings)
        MyBase.New()

        Select Case xmlNode.NodeType
            Case XmlNodeType.Element
                Me.Text = xmlNode.Name
                Me.ForeColor = settings.ElementColor
            Case XmlNodeType.Attribute
                Me.Text = xmlNode.Name & "=""" & xmlNode.Value & """"
                Me.ForeColor = settings.AttributeKeyColor
            Case XmlNodeType.Text, XmlNodeType.CDATA, XmlNodeType.Comment, XmlNodeType.Whitespace, XmlNodeType.SignificantWhitespace
                Me.Text = xmlNode.Value
                Me.ForeColor = settings.ValueColor
            Case Else
                Me.Text = xmlNode.Name
                Me.ForeColor = settings.TagColor
        End Select

        settings.SetNodeType(xmlNode, Me)
    End Sub

End Class
