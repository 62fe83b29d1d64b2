Namespace EnhControls
Partial Class XPathNavBar

    ''' <summary>
    ''' The node of the tree whose full path (node texts joined by the tree's path separator) is the
    ''' given path, or Nothing.
    ''' </summary>
    Private Function TreeNodeByPath(ByVal path As String) As TreeNode
        If m_XmlTreeView Is Nothing Then Return Nothing
        Return FindByPath(m_XmlTreeView.Nodes, path)
    End Function

    Private Shared Function FindByPath(ByVal nodes As TreeNodeCollection, ByVal path As String) As TreeNode
        For Each node As TreeNode In nodes
            If node.FullPath = path Then Return node
            Dim found As TreeNode = FindByPath(node.Nodes, path)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Class
End Namespace
