Imports System.Windows.Forms

Imports System.Xml

Namespace EnhControls
Public Class XMLToTreeView
    Inherits XMLViewerSettings

    Private [bUpdating] As Boolean

    Public Property [IsUpdating]() As Boolean
        Get
            Return [bUpdating]
        End Get
        Set(ByVal Value As Boolean)
            Me.bUpdating = Value
        End Set
    End Property

    Public Sub [LoadXML](ByVal [Text] As String, ByVal [trvView] As Windows.Forms.TreeView, Optional ByVal [xreplace] As Boolean = True)

        Dim [xmlDoc] As New XmlDocument()
        ' With no resolver, DTDs and external entities are not fetched from disk or the network.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.LoadXml(Text)

        Me.LoadXML(xmlDoc, trvView, xreplace)

    End Sub

    Public Sub [LoadFile](ByVal [FilePath] As String, ByVal [trvView] As Windows.Forms.TreeView, Optional ByVal [xreplace] As Boolean = True)

        ' ReadAllText decodes by byte order mark, not by the encoding named in the XML
        ' declaration.
        Dim [xbuffer] As String = My.Computer.FileSystem.ReadAllText(FilePath)

        Me.LoadXML(xbuffer, trvView, xreplace)

    End Sub

    Public Sub [LoadXML](ByVal [xDoc] As System.Xml.XmlDocument, ByVal [trvView] As Windows.Forms.TreeView, Optional ByVal [xreplace] As Boolean = True)

        ' Existing nodes are cleared when xreplace is set, otherwise new nodes are appended. Starting
        ' at DocumentElement skips the declaration and any comments before the root.
        If xreplace Then trvView.Nodes.Clear()
        LoadXML(xDoc.DocumentElement, trvView.Nodes)

    End Sub

    ' Walks through the document and adds nodes to the treeView
    Public Sub [LoadXML](ByVal [currNode] As System.Xml.XmlNode, ByVal [currColl] As Windows.Forms.TreeNodeCollection)
        Dim currTreeNode As TreeNode

        ' Siblings are walked in this loop and each child level recurses, so stack depth grows
        ' with the XML nesting depth.
        Do Until currNode Is Nothing
            ' Create a treeView node from the document
            '  element and add it to the collection
            currTreeNode = New TreeNode(currNode.Name)

            currColl.Add(currTreeNode)

            Call FormatNode(currNode, currTreeNode)

            ' If the document element has attributes, 
            '  recursively add nodes for them
            If Not currNode.Attributes Is Nothing Then
                ' Attributes are added before child nodes. An attribute's value comes in as its
                ' own "#text" child node.
                For Each currAttr As XmlAttribute In currNode.Attributes
                    Call LoadXML(currAttr, currTreeNode.Nodes)
                Next
            End If

            ' If the document element has children, 
            '  recursively add nodes for them

            If Not currNode.FirstChild Is Nothing Then
                Call LoadXML(currNode.FirstChild, currTreeNode.Nodes)
            End If

            ' Move to the next document element
            currNode = currNode.NextSibling

        Loop

    End Sub

    Private Sub FormatNode(ByVal [xnode] As XmlNode, ByVal [currTreeNode] As TreeNode)

        'set the node type to the predefined settings
        MyBase.SetNodeType(xnode, currTreeNode)

    End Sub

End Class
End Namespace
