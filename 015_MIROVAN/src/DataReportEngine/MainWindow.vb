Namespace DataReportEngine

    ''' <summary>
    ''' The report designer's main window as the report engine sees it: the application's report
    ''' folders and the tree view that shows them (its nodes keyed by folder GUID). The designer
    ''' hands over its folder tree; ReportItemFolder reads its GUID here and renames its node.
    ''' </summary>
    Public NotInheritable Class MainWindow

        Private Shared ReadOnly _folders As New ReportItemFolders()

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The report folders of the application.
        ''' </summary>
        Public Shared ReadOnly Property AppReportFolders As ReportItemFolders
            Get
                Return _folders
            End Get
        End Property

        ''' <summary>
        ''' The designer's folder tree; its nodes' keys (Name) are the folders' GUIDs.
        ''' </summary>
        Public Shared Property FolderTreeView As TreeView

        ''' <summary>
        ''' Gives the new name to the tree node of the folder with that GUID.
        ''' </summary>
        Public Shared Sub ChangeTreeViewFolderName(ByVal guid As String, ByVal name As String)
            If FolderTreeView Is Nothing OrElse String.IsNullOrEmpty(guid) Then Return
            For Each node As TreeNode In FolderTreeView.Nodes.Find(guid, True)
                node.Text = name
            Next
        End Sub

    End Class

End Namespace
