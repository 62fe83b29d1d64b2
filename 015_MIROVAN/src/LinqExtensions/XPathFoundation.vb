Imports System.Runtime.CompilerServices
Imports System.Xml

Namespace LinqExtensions

    ''' <summary>
    ''' XPath helpers between an XML document and the tree that shows it: which tree node shows an
    ''' XML node, a node's position among its namesakes, and the XPath of a tree node.
    ''' </summary>
    Public Module XPathFoundation

        Private ReadOnly s_Links As New ConditionalWeakTable(Of XmlNode, TreeNode)

        ''' <summary>
        ''' Records the tree node that shows an XML node; an attribute is shown by its element's node.
        ''' </summary>
        Public Sub LinkNode(ByVal xmlNode As XmlNode, ByVal treeNode As TreeNode)
            s_Links.Remove(xmlNode)
            s_Links.Add(xmlNode, treeNode)
        End Sub

        ''' <summary>
        ''' The tree node that shows this XML node, or Nothing when no tree shows it.
        ''' </summary>
        <Extension()>
        Public Function LinkedNode(ByVal xmlNode As XmlNode) As TreeNode
            Dim treeNode As TreeNode = Nothing
            If xmlNode IsNot Nothing Then s_Links.TryGetValue(xmlNode, treeNode)
            Return treeNode
        End Function

        ''' <summary>
        ''' The XPath position (from 1) of a tree node among the earlier siblings shown with the same
        ''' text.
        ''' </summary>
        Public Function FindIndexTo(ByVal node As TreeNode) As Integer
            Dim index As Integer = 1
            Dim sibling As TreeNode = node.PrevNode
            While sibling IsNot Nothing
                If sibling.Text = node.Text Then index += 1
                sibling = sibling.PrevNode
            End While
            Return index
        End Function

        ''' <summary>
        ''' The XPath position (from 1) of an XML node among the earlier siblings of the same kind
        ''' and name.
        ''' </summary>
        Public Function FindIndexTo(ByVal node As XmlNode) As Integer
            Dim index As Integer = 1
            Dim sibling As XmlNode = node.PreviousSibling
            While sibling IsNot Nothing
                If sibling.NodeType = node.NodeType AndAlso sibling.Name = node.Name Then index += 1
                sibling = sibling.PreviousSibling
            End While
            Return index
        End Function

        ''' <summary>
        ''' The XPath that ends at a tree node. A top node gives separator and its name ("/catalog");
        ''' a node below gives the steps from under the top node down to it, each with its position,
        ''' after a double separator ("//book[2]/title[1]", "//book[2]/text()"), so the path can
        ''' follow the top node's own step.
        ''' </summary>
        Public Function FindXPathEndingAt(ByVal node As TreeNode, ByVal separator As String) As String
            If node Is Nothing Then Return String.Empty
            If node.Parent Is Nothing Then Return separator & node.Text

            Dim steps As New List(Of String)
            Dim current As TreeNode = node
            While current.Parent IsNot Nothing
                Dim xmlNode As XMLTreeNodeKind = KindOf(current)
                If xmlNode = XMLTreeNodeKind.Text Then
                    steps.Insert(0, "text()")
                Else
                    steps.Insert(0, current.Text & "[" & FindIndexTo(current) & "]")
                End If
                current = current.Parent
            End While
            Return separator & separator & String.Join(separator, steps)
        End Function

        Private Enum XMLTreeNodeKind
            Element
            Text
        End Enum

        Private Function KindOf(ByVal node As TreeNode) As XMLTreeNodeKind
            Dim xmlNode As EnhControls.XMLTreeNode = TryCast(node, EnhControls.XMLTreeNode)
            If xmlNode IsNot Nothing AndAlso xmlNode.XmlText IsNot Nothing Then Return XMLTreeNodeKind.Text
            Return XMLTreeNodeKind.Element
        End Function

    End Module

End Namespace
