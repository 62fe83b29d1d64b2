' Shows the report templates kept in one store file as a folder tree beside a list of templates,
' and lets the user add, edit, delete and open them. On load the store path falls back to the
' shared default, LoadData reads the folders and templates into two in-memory collections,
' LoadFolders builds the tree from the folders, and LoadItems fills the list with the templates of
' the selected node. Tree nodes are keyed by folder GUID, and templates are matched to a node
' through their FolderGUID, with an empty key meaning the root. Each change goes through a modal
' dialog, then SaveStore writes both collections back to the store file and the tree or list is
' rebuilt. Each list item's Tag holds its ReportTemplate, which edit, delete and open read back.
Namespace DataReportDesigner
Public Class ReportTemplateManagementForm
    ''' <summary>
    ''' Backing field for DefaultStoreFile. It is shared by every instance of the form and is set by
    ''' the shared constructor.
    ''' </summary>
    Private Shared mDefaultStoreFile As String

    ''' <summary>
    ''' Set True for the part of LoadData that reads the store and rebuilds the tree, and set False
    ''' again before the list is filled.
    ''' </summary>
    Private mIsLoading As Boolean
    Private mIsDirty As Boolean
    Private mSortColumn As Short
    Private mSortOrder As Short
    Private mIsClosing As Boolean
    Private mSelectedKey As String
    Private mDataSource As MIROVAN.DataEngine.Core.DataSource
    ''' <summary>
    ''' Path of the store file that LoadData reads and SaveStore writes. Form_Load replaces it with
    ''' DefaultStoreFile when it is empty.
    ''' </summary>
    Private mStorePathName As String
    ''' <summary>
    ''' In-memory folders and templates. SaveStore always writes the two together, and a failed read
    ''' clears both, so they are never left half-loaded relative to each other.
    ''' </summary>
    Private mFolders As New ReportTemplateFolders
    Private mTemplates As New ReportTemplates

    ''' <summary>
    ''' Runs once before the type is first used, so DefaultStoreFile already holds a path in the
    ''' user's documents folder by the time any Form_Load falls back to it.
    ''' </summary>
    Shared Sub New()
        DefaultStoreFile = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\SpirForm.xml"
    End Sub

    ''' <summary>
    ''' Changing this only affects forms that later load with an empty StorePathName. A form that
    ''' has already loaded keeps its own path.
    ''' </summary>
    Public Shared Property DefaultStoreFile As String
        Get
            Return mDefaultStoreFile
        End Get
        Set(value As String)
            mDefaultStoreFile = value
        End Set
    End Property

    Public Property DataSource As MIROVAN.DataEngine.Core.DataSource
        Get
            Return mDataSource
        End Get
        Set(value As MIROVAN.DataEngine.Core.DataSource)
            mDataSource = value
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the path. Call RefreshScreen or LoadData to read the new file, and
    ''' RefreshStatusBar to show the new path.
    ''' </summary>
    Public Property StorePathName As String
        Get
            Return mStorePathName
        End Get
        Set(value As String)
            mStorePathName = value
        End Set
    End Property

    Private Sub Form_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub Form_Deactivate(sender As System.Object, e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

    Private Sub Form_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub Form_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' The fallback applies only when no path was set before the form loads. Set StorePathName
    ''' before showing the form to open a different store.
    ''' </summary>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If String.IsNullOrEmpty(StorePathName) Then StorePathName = DefaultStoreFile
        LoadData()
    End Sub

    Private Sub UpdateMenuState()

    End Sub

    ''' <summary>
    ''' Each selection refills the list with that node's templates. LoadFolders also raises this
    ''' event when it selects the new root node.
    ''' </summary>
    Private Sub trvFolders_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvFolders.AfterSelect
        LoadItems(e.Node)
    End Sub

    Private Sub mnuFileOpenItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub OpenSelectedNode_Click(sender As System.Object, e As System.EventArgs)
        OpenDesigner()
    End Sub

    Private Sub trvFolders_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvFolders.KeyDown

    End Sub

    Private Sub trvFolders_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvFolders.MouseDown

    End Sub

    Private Sub trvFolders_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvFolders.MouseUp

    End Sub

    Private Sub trvFolders_NodeMouseClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFolders.NodeMouseClick

    End Sub

    Private Sub ShowSearchForm()

    End Sub

    Private Sub UpdateListView()

    End Sub

    ''' <summary>
    ''' The store is read first, then the tree is rebuilt, and only then is the list filled. This
    ''' order matters because LoadItems uses the selection that LoadFolders sets, which is always
    ''' the root after a rebuild.
    ''' </summary>
    Public Sub LoadData()
        ' The store file holds the template folders and the templates.
        mIsLoading = True
        Try
            mFolders.LoadFolders(StorePathName)
            mTemplates.LoadFolders(StorePathName)
        Catch ex As Exception
            mFolders.Clear()
            mTemplates.Clear()
            MessageBox.Show("The Report Template store could not be read: " & ex.Message, "Report Templates", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' This must run before LoadItems, which reads trvFolders.SelectedNode.
        LoadFolders()
        mIsLoading = False
        LoadItems(trvFolders.SelectedNode)
        RefreshStatusBar()
    End Sub

    Private Sub LoadListColumns()

    End Sub

    Private Sub ClearList()

    End Sub

    Private Sub ListItem_Activate(sender As System.Object, e As System.EventArgs)
        EditItem()
    End Sub

    Private Sub LoadItems(Optional ByVal node As TreeNode = Nothing)
        ' The templates of the selected folder; the root holds those of no folder. Under Mono the
        ' list's Refresh, which drops its columns, runs when a dialog disables the window.
        SetupListColumns()
        lsvItems.Items.Clear()
        ' The root and the no-selection case both map to "". A folder node's Name is its folder
        ' GUID, set by LoadTreeLevel. The root's key "ROOT" is never used here, because the Parent
        ' test comes first. For example, selecting a folder node named "abc" shows only the
        ' templates whose FolderGUID is "abc".
        Dim folderGUID As String = If(node Is Nothing OrElse node.Parent Is Nothing, "", node.Name)
        For Each template As ReportTemplate In mTemplates
            ' A Nothing FolderGUID is treated as "", so templates with a Nothing or empty
            ' FolderGUID both appear under the root.
            If If(template.FolderGUID, "") = folderGUID Then AddListItem(template)
        Next
        ' The count covers only the templates of the current folder, not the whole store.
        UpdateItemCount()
    End Sub

    Private Sub ResetListView()

    End Sub

    ''' <summary>
    ''' The Tag links the row back to its template. EditItem, DeleteItem and OpenDesigner all
    ''' recover the template through it.
    ''' </summary>
    Private Sub AddListItem(ByVal template As ReportTemplate)
        Dim item As ListViewItem = lsvItems.Items.Add(template.ReportName)
        item.Tag = template
        UpdateListItem(template, item)
    End Sub

    ''' <summary>
    ''' Rebuilds the row's columns in the order SetupListColumns creates them: Name, Description,
    ''' Source, Date. Text is set after the clear so that the first column holds the name before the
    ''' other three are appended.
    ''' </summary>
    Private Sub UpdateListItem(ByVal template As ReportTemplate, ByVal item As ListViewItem)
        item.SubItems.Clear()
        item.Text = template.ReportName
        item.SubItems.Add(template.Description)
        ' A template whose source is a shared file shows that file's path. Every other source
        ' value shows "Embedded".
        item.SubItems.Add(If(template.ReportSource = MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, template.ReportFile, "Embedded"))
        ' A ModifiedDate of Date.MinValue means the template has no modified date, so the created
        ' date is shown instead. The value is formatted with the current culture.
        item.SubItems.Add(If(template.ModifiedDate = Date.MinValue, template.CreatedDate, template.ModifiedDate).ToString())
    End Sub

    Private Sub UpdateItemCount()
        ' For example, a folder holding three templates shows "3 templates".
        ItemCountToolStripStatusLabel.Text = String.Format("{0} templates", lsvItems.Items.Count)
    End Sub

    ''' <summary>
    ''' Called on every LoadItems, so the columns, and any widths the user dragged, are recreated on
    ''' each refill. If the column order changes here, UpdateListItem must change with it.
    ''' </summary>
    Private Sub SetupListColumns()
        lsvItems.View = View.Details
        lsvItems.FullRowSelect = True
        lsvItems.Columns.Clear()
        lsvItems.Columns.Add("Name", 180)
        lsvItems.Columns.Add("Description", 240)
        lsvItems.Columns.Add("Source", 120)
        lsvItems.Columns.Add("Date", 140)
    End Sub

    Private Sub SaveListSettings()

    End Sub

    Private Sub RestoreListSettings()

    End Sub

    Public Sub RefreshScreen()
        LoadData()
    End Sub

    Public Sub RefreshStatusBar()
        StorePathToolStripStatusLabel.Text = StorePathName
        UpdateItemCount()
    End Sub

    Private Sub ShowOptions()

    End Sub

    Private Sub UpdateToolbar()

    End Sub

    Private Sub NewToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripButton.Click
        NewItem()
    End Sub

    Private Sub EditToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles EditToolStripButton.Click
        EditItem()
    End Sub

    Private Sub DeleteToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripButton.Click
        DeleteItem()
    End Sub

    Private Sub PrintToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripButton.Click
        PrintItem()
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintPreviewItem()
    End Sub

    Private Sub PrintItem()
        lsvItems.Title = "Report Templates"
        lsvItems.Print()
    End Sub

    Private Sub PrintPreviewItem()
        lsvItems.Title = "Report Templates"
        lsvItems.PrintPreview()
    End Sub

    Private Sub RefreshToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles RefreshToolStripButton.Click
        RefreshScreen()
    End Sub

    Private Sub ExitToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub OptionsToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ExportToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ImportToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub MoveToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub FindToolStripButton_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Public Sub ShowFindDialog()

    End Sub

#Region "File Methods"

    Private Sub mnuFileNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileNew.Click

    End Sub

    Private Sub mnuFileNewFolder_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileNewFolder.Click
        NewFolder()
    End Sub

    Private Sub mnuFileNewItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileNewItem.Click
        NewItem()
    End Sub

    Private Sub mnuFileOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileOpen.Click
        OpenDesigner()
    End Sub

    Private Sub mnuFileEdit_Click(sender As Object, e As System.EventArgs) Handles mnuFileEdit.Click
        EditItem()
    End Sub

    Private Sub EditSelected_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub mnuFileDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileDelete.Click
        DeleteItem()
    End Sub

    Private Sub mnuFilePrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePrint.Click
        PrintItem()
    End Sub

    Private Sub mnuFilePrintPreview_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePrintPreview.Click
        PrintPreviewItem()
    End Sub

    Private Sub mnuFileExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

#End Region

    Public Function GetTreeNode(ByVal sKey As String) As TreeNode
        Return Nothing
    End Function

    Private Sub CopyItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub FindItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub RefreshView_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewRefresh.Click
        RefreshScreen()
    End Sub

    Private Sub HelpAbout_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpContents_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpIndex_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpSearch_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpReadMe_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpSupport_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ShowHelpTopic()

    End Sub

    Private Sub HelpLicenseInfo_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub HelpHardwareId_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ShowAbout()

    End Sub

    Private Sub ShowLicenseInfo()

    End Sub

    Private Sub ShowHardwareId()

    End Sub

    Private Sub TreeNew_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeEdit_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeDelete_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeRefresh_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeProperties_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeCopy_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeFind_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeExport_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeImport_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeMove_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ExportFolder()

    End Sub

    Private Sub ImportFolder()

    End Sub

    Private Sub MoveFolder()

    End Sub

    Private Sub CopyFolder()

    End Sub

    Private Sub ListNewItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListEditItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListDeleteItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListCopyItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListMoveItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub MoveItem()

    End Sub

    Private Sub ListSelectAll_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListInvertSelection_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListRefresh_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub SelectAllItems()

    End Sub

    Private Sub InvertSelection()

    End Sub

    Private Sub ListExport_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListKeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub ListDoubleClick(sender As System.Object, e As System.EventArgs) Handles lsvItems.DoubleClick
        EditItem()
    End Sub

    ''' <summary>
    ''' Acts only on the first selected row. The dialog gets the template from the row's Tag, along
    ''' with that template's own FolderGUID as its parent. mTemplates itself is not touched here.
    ''' The store is written and the list refilled only when the dialog reports HasSaved, so a
    ''' cancelled dialog writes nothing.
    ''' </summary>
    Private Sub EditItem()
        If lsvItems.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lsvItems.SelectedItems(0)
        ' HasSaved is read inside the Using block, before the dialog is disposed.
        Using frm As New ReportTemplateForm()
            frm.ReportTemplate = DirectCast(item.Tag, ReportTemplate)
            frm.ParentGUID = frm.ReportTemplate.FolderGUID
            frm.IsNew = False
            frm.ShowDialog(Me)
            If frm.HasSaved Then
                SaveStore()
                LoadItems(trvFolders.SelectedNode)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the template from the in-memory collection and writes
    ''' the whole store.
    ''' </summary>
    Private Sub DeleteItem()
        If lsvItems.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lsvItems.SelectedItems(0)
        Dim template As ReportTemplate = DirectCast(item.Tag, ReportTemplate)
        If MessageBox.Show("Delete the Report Template '" & template.ReportName & "'?", "Delete Report Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            mTemplates.Remove(template)
            SaveStore()
        End If
        ' The list is refilled whether or not the user confirmed the delete.
        LoadItems(trvFolders.SelectedNode)
    End Sub

    Private Sub ListProperties_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub PropertiesItem()

    End Sub

    Private Sub FileProperties_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub FileSave_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub FileClose_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListFind_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ListContextMenuOpening(sender As System.Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub ListContextMenuClosed(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub UpdateListContextMenu()

    End Sub

    ''' <summary>
    ''' The toolbar and menu call this with no arguments, so template is Nothing unless a caller
    ''' seeds the dialog. Only a template the dialog reports as saved is added to mTemplates,
    ''' followed by a full store write and a list refill.
    ''' </summary>
    Public Sub NewItem(Optional ByVal template As ReportTemplate = Nothing, Optional ByVal isCopy As Boolean = False)
        Using frm As New ReportTemplateForm()
            frm.IsNew = True
            frm.IsCopy = isCopy
            ' Same folder rule as LoadItems: "" for the root or no selection, otherwise the
            ' selected node's folder GUID. The dialog therefore receives the key that the list
            ' filters on.
            frm.ParentGUID = If(trvFolders.SelectedNode Is Nothing OrElse trvFolders.SelectedNode.Parent Is Nothing, "", trvFolders.SelectedNode.Name)
            frm.ReportTemplate = template
            frm.ShowDialog(Me)
            If frm.HasSaved Then
                mTemplates.Add(frm.ReportTemplate)
                SaveStore()
                LoadItems(trvFolders.SelectedNode)
            End If
        End Using
    End Sub

    Private Sub CreateItem()

    End Sub

    Private Sub NewItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Requires both an OK result and a non-empty name. The folder stored is a new object built
    ''' from the dialog's name and description, not the one passed in. It gets a fresh GUID, the
    ''' current user and the current time.
    ''' </summary>
    Public Sub NewFolder(Optional ByVal folder As ReportTemplateFolder = Nothing, Optional ByVal isCopy As Boolean = False)
        Using frm As New ReportFolderForm()
            frm.FolderType = ReportFolderForm.FolderTypes.Template
            frm.IsNew = True
            ' The parent key follows the same rule as NewItem, so the new folder is placed under
            ' the selected folder, or at the top level when the root or nothing is selected.
            frm.ParentGUID = If(trvFolders.SelectedNode Is Nothing OrElse trvFolders.SelectedNode.Parent Is Nothing, "", trvFolders.SelectedNode.Name)
            frm.ReportFolder = If(folder, New ReportTemplateFolder())
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(frm.ReportFolder.FolderName) Then
                Dim newFolder As New ReportTemplateFolder() With {.FolderName = frm.ReportFolder.FolderName, .Description = frm.ReportFolder.Description, .ParentGUID = frm.ParentGUID, .GUID = Guid.NewGuid().ToString(), .CreatedBy = Environment.UserName, .CreatedDate = Now}
                mFolders.Add(newFolder)
                SaveStore()
                ' Rebuilding the whole tree selects the root again, so the selection does not stay
                ' on the folder that was current.
                LoadFolders()
            End If
        End Using
    End Sub

    Public Sub EditFolder()

    End Sub

    Private Sub EditFolder_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the tree, then adds a single root node keyed "ROOT" whose tooltip is the store path
    ''' and whose Tag is empty. All folders with an empty or Nothing ParentGUID are hung below it.
    ''' The tree is fully expanded and the root selected, which LoadData relies on before filling
    ''' the list.
    ''' </summary>
    Public Sub LoadFolders()
        trvFolders.Nodes.Clear()
        Dim root As TreeNode = AddTreeNode(trvFolders, "", "Report Templates", StorePathName, Nothing, "ROOT")
        LoadTreeLevel(trvFolders, "", "", Nothing, root)
        root.ExpandAll()
        trvFolders.SelectedNode = root
    End Sub

    ''' <summary>
    ''' The node's Name, which TreeView uses as its key, is sKey when given and sID otherwise. The
    ''' node is always added at the tree's top level.
    ''' </summary>
    Private Function AddTreeNode(ByRef tree As TreeView, ByVal sID As String, ByVal sName As String, ByVal sDescription As String, ByVal mObj As Object, Optional ByVal sKey As Object = Nothing) As TreeNode
        Dim node As New TreeNode(sName) With {.Name = If(sKey Is Nothing, sID, CStr(sKey)), .ToolTipText = sDescription, .Tag = mObj}
        tree.Nodes.Add(node)
        Return node
    End Function

    Private Function FindTreeNode(ByRef tree As TreeView, ByVal sKey As String, ByVal parentNode As TreeNode) As TreeNode
        Return Nothing
    End Function

    Private Sub RemoveTreeNode(ByRef tree As TreeView, ByVal mTn As TreeNode)

    End Sub

    ''' <summary>
    ''' Builds the tree depth first. Each folder found passes its own GUID down as the next
    ''' sParentID, and the whole folder collection is scanned again at every level. For example,
    ''' folder A with GUID "a" and an empty parent lands under the root, and folder B with parent
    ''' "a" lands under A. A folder whose ParentGUID matches neither "" nor any reachable folder
    ''' GUID never appears. sLevel and sAppID are passed down unchanged.
    ''' </summary>
    Private Function LoadTreeLevel(ByRef mTree As TreeView, ByVal sLevel As String, ByVal sParentID As String, ByVal sAppID As Object, Optional ByVal mParentNode As Object = Nothing) As Object
        ' The folders whose parent is sParentID, each with its own folders below it.
        Dim parentNode As TreeNode = DirectCast(mParentNode, TreeNode)
        For Each folder As ReportFolder In mFolders
            If If(folder.ParentGUID, "") = sParentID Then
                ' Nodes.Add(key, text) sets the node's Name to the folder GUID. LoadItems, NewItem
                ' and NewFolder all read that Name back as the folder key.
                Dim node As TreeNode = parentNode.Nodes.Add(folder.GUID, folder.FolderName)
                node.ToolTipText = folder.Description
                node.Tag = folder
                LoadTreeLevel(mTree, sLevel, folder.GUID, sAppID, node)
            End If
        Next
        Return parentNode
    End Function

    Private Sub SaveTreeState()

    End Sub

    Private Sub RestoreTreeState()

    End Sub

    Private Sub ExpandSelectedNode()

    End Sub

    Private Sub CountNodes(ByVal nodes As System.Windows.Forms.TreeNodeCollection, ByRef count As Integer)

    End Sub

    Private Sub CollapseNodes(ByVal nodes As System.Windows.Forms.TreeNodeCollection)

    End Sub

    Private Sub Options_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ExportItems_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ImportItems_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub MoveItems_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub EditSelectAll_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub EditInvertSelection_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub SaveStore_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ExportItems()

    End Sub

    Private Sub ImportItems()

    End Sub

    Private Sub OpenStore_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub OpenStore()

    End Sub

    Private Sub CloseStore_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub NewStore_Click(sender As Object, e As System.EventArgs)

    End Sub

    Public Sub ShowNewMDBReportTemplateWizard()

    End Sub

    Private Sub CloseStore()

    End Sub

    Private Sub StoreOptions_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Writes the folders and templates together in one call. A failure only shows a warning: the
    ''' in-memory change stays, and callers go on to refresh the tree or list, so the screen can
    ''' show changes that are not on disk.
    ''' </summary>
    Private Sub SaveStore()
        Try
            ReportTemplates.WriteStore(StorePathName, mFolders, mTemplates)
        Catch ex As Exception
            MessageBox.Show("The Report Template store could not be saved: " & ex.Message, "Report Templates", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub TemplateSelector_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub DesignerItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ShowTemplateSelector()

    End Sub

    Private Sub ShowDesigner()

    End Sub

    Private Sub TreeMenuClosed(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub TreeContextMenuOpening(sender As System.Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub ItemProperties_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub EditMenuOpening(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub FileMenuOpening(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Uses only the first selected row. Only the template's ReportText is passed on, and nothing
    ''' is saved here.
    ''' </summary>
    Private Sub OpenDesigner()
        ' Opens the selected template's definition in the report designer.
        If lsvItems.SelectedItems.Count = 0 Then Exit Sub
        AppUI.ShowReportDesigner(DirectCast(lsvItems.SelectedItems(0).Tag, ReportTemplate).ReportText)
    End Sub

    Private Sub EditDesigner_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub MoveItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
End Namespace
