Imports System.Xml
Imports MIROVAN.LinqExtensions.XPathFoundation

Namespace EnhControls

    ''' <summary>
    ''' Tree view of an XML document: one node for each element and each text, nested as in the
    ''' document. Setting XmlDocument loads the tree; paths use "/" between node names.
    ''' </summary>
    Public Class XMLTreeView
        Inherits TreeView

        Private m_XmlDocument As XmlDocument

        ''' <summary>
        ''' The tree that shows the structure: this control itself, under the name the derived
        ''' views (JSonTreeView) fill it by.
        ''' </summary>
        Protected m_StructureTreeView As TreeView

        Public Sub New()
            MyBase.New()
            m_StructureTreeView = Me
            Me.PathSeparator = "/"
            Me.HideSelection = False
        End Sub

        ''' <summary>
        ''' The document shown. Setting it clears the tree and loads the new document, with the
        ''' document element expanded.
        ''' </summary>
        Public Property XmlDocument As XmlDocument
            Get
                Return m_XmlDocument
            End Get
            Set(value As XmlDocument)
                m_XmlDocument = value
                LoadTree()
            End Set
        End Property

        Private Sub LoadTree()
            Me.BeginUpdate()
            Try
                Me.SelectedNode = Nothing
                Me.Nodes.Clear()
                If m_XmlDocument IsNot Nothing AndAlso m_XmlDocument.DocumentElement IsNot Nothing Then
                    Dim root As XMLTreeNode = AddElement(Me.Nodes, m_XmlDocument.DocumentElement)
                    root.Expand()
                End If
            Finally
                Me.EndUpdate()
            End Try
        End Sub

        Private Shared Function AddElement(ByVal nodes As TreeNodeCollection, ByVal element As XmlElement) As XMLTreeNode
            Dim node As New XMLTreeNode(element)
            nodes.Add(node)
            LinkNode(element, node)
            For Each attribute As XmlAttribute In element.Attributes
                LinkNode(attribute, node)
            Next
            For Each child As XmlNode In element.ChildNodes
                If TypeOf child Is XmlElement Then
                    AddElement(node.Nodes, DirectCast(child, XmlElement))
                ElseIf TypeOf child Is XmlText Then
                    Dim textNode As New XMLTreeNode(DirectCast(child, XmlText))
                    node.Nodes.Add(textNode)
                    LinkNode(child, textNode)
                End If
            Next
            Return node
        End Function

    End Class

    ''' <summary>
    ''' A node of an XMLTreeView: an element, shown by its name, or a text, shown by its value.
    ''' </summary>
    Public Class XMLTreeNode
        Inherits TreeNode

        Public Sub New(ByVal element As XmlElement)
            MyBase.New(element.Name)
            Me.XmlElement = element
        End Sub

        Public Sub New(ByVal text As XmlText)
            MyBase.New(text.Value.Trim())
            Me.XmlText = text
        End Sub

        Public Property XmlElement As XmlElement
        Public Property XmlText As XmlText

    End Class

    ''' <summary>
    ''' Raised by the XPath bar with the path its box holds.
    ''' </summary>
    Public Class XPathChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal xpath As String)
            Me.XPath = xpath
        End Sub

        Public ReadOnly Property XPath As String
    End Class

    ''' <summary>
    ''' Raised by the XPath bar after it has moved the tree's selection.
    ''' </summary>
    Public Class XPathNavigatedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal treeView As XMLTreeView)
            Me.TreeView = treeView
        End Sub

        Public ReadOnly Property TreeView As XMLTreeView
    End Class

End Namespace
