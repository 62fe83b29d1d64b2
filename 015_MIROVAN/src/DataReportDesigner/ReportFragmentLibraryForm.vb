Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MIROVAN.UtilityLibrary

Namespace DataReportDesigner
Partial Public Class ReportFragmentLibraryForm

#Region "Private Member vars"

    Private Shared _DefaultStoreFile As String

    Shared Sub New()
        ' The shared constructor runs once, before the type is first used. It places the default
        ' store under the user's Documents folder.
        DefaultStoreFile = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & _
                           "\MIROVAN Data Reports\Fragments.ENF"
    End Sub

    ''' <summary>
    ''' Get/Set the default Store File.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property DefaultStoreFile() As String
        Get
            Return _DefaultStoreFile
        End Get
        Set(ByVal value As String)
            _DefaultStoreFile = value
        End Set
    End Property

    Private m_bLargeIcons As Boolean
    Private Loading As Boolean
    Private m_nCurrTree As Short    'index of tree currently viewing
    ''' <summary>
    ''' A value of -1 means no list item is current. See RefreshStatusBar.
    ''' </summary>
    Private m_nCurrList As Short    'index of list currently viewing
    Private IsDirty As Boolean
    Private m_sStorePathName As String
    Private m_DataSource As MIROVAN.DataEngine.Core.DataSource
    Private m_sFindText As String
    ' the store's folders and fragments
    Private ReadOnly m_Folders As New List(Of ReportFragmentFolder)
    Private ReadOnly m_Fragments As New List(Of ReportFragment)

    ''' <summary>
    ''' Get/Set the Data Source for this instance
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DataSource() As MIROVAN.DataEngine.Core.DataSource
        Get
            Return m_DataSource
        End Get
        Set(ByVal value As MIROVAN.DataEngine.Core.DataSource)
            m_DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the Open Store Path Name.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StorePathName() As String
        Get
            Return m_sStorePathName
        End Get
        Set(ByVal value As String)
            m_sStorePathName = value
            m_sStorePathName_Changed()
        End Set
    End Property

#End Region

#Region "Public Sub routines"

    ''' <summary>
    ''' Shows the store again: its folder tree, the selected folder's list and the status bar.
    ''' </summary>
    Public Sub RefreshScreen()
        Dim selectedKey As String = If(trvFolders.SelectedNode Is Nothing, Nothing, trvFolders.SelectedNode.Name)
        LoadFolders()
        Dim node As TreeNode = If(selectedKey Is Nothing, Nothing, GetTreeNode(selectedKey))
        If node IsNot Nothing Then trvFolders.SelectedNode = node
        RefreshStatusBar()
    End Sub

    ''' <summary>
    ''' The tree node of a folder or fragment GUID (the store's node for the store path).
    ''' </summary>
    Public Function GetTreeNode(ByVal Key As String) As TreeNode
        Return trvFolders.Nodes.Find(Key, True).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Adds a fragment to the selected folder: the one given, or one made from an XML file the
    ''' user picks (its name the file's, its text the file's). Silent adds it without asking.
    ''' </summary>
    Public Sub NewItem(Optional ByVal Fragment As ReportFragment = Nothing, Optional ByVal Silent As Boolean = False)
        If Fragment Is Nothing Then
            If Silent Then Exit Sub
            Using dialog As New OpenFileDialog()
                dialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                Fragment = New ReportFragment() With {.FragmentName = Path.GetFileNameWithoutExtension(dialog.FileName),
                                                      .ReportFile = dialog.FileName,
                                                      .ReportText = File.ReadAllText(dialog.FileName),
                                                      .ReportEnabled = True}
            End Using
        End If
        If String.IsNullOrEmpty(Fragment.GUID) Then Fragment.GUID = Guid.NewGuid().ToString()
        If Fragment.FolderGUID Is Nothing Then Fragment.FolderGUID = SelectedFolderGUID()
        Fragment.CreatedDate = Now
        Fragment.CreatedBy = Environment.UserName
        m_Fragments.Add(Fragment)
        IsDirty = True
        RefreshScreen()
    End Sub

    ''' <summary>
    ''' Adds a folder under the selected folder: the one given, or a new one the user names in the
    ''' folder window. Silent adds it without asking.
    ''' </summary>
    Public Sub NewFolder(Optional ByVal Folder As ReportFragmentFolder = Nothing, Optional ByVal Silent As Boolean = False)
        If Folder Is Nothing Then Folder = New ReportFragmentFolder() With {.FolderName = "New Folder"}
        If String.IsNullOrEmpty(Folder.GUID) Then Folder.GUID = Guid.NewGuid().ToString()
        If Folder.ParentGUID Is Nothing Then Folder.ParentGUID = SelectedFolderGUID()
        If Not Silent AndAlso Not ShowFolderForm(Folder, True) Then Exit Sub
        Folder.CreatedDate = Now
        Folder.CreatedBy = Environment.UserName
        m_Folders.Add(Folder)
        IsDirty = True
        RefreshScreen()
    End Sub

    ''' <summary>
    ''' Edits the selected folder in the folder window.
    ''' </summary>
    Public Sub EditFolder()
        If trvFolders.SelectedNode Is Nothing OrElse Not TypeOf trvFolders.SelectedNode.Tag Is ReportFragmentFolder Then Exit Sub
        Dim folder As ReportFragmentFolder = CType(trvFolders.SelectedNode.Tag, ReportFragmentFolder)
        If Not ShowFolderForm(folder, False) Then Exit Sub
        folder.ModifiedDate = Now
        folder.ModifiedBy = Environment.UserName
        IsDirty = True
        RefreshScreen()
    End Sub

    Private Function ShowFolderForm(ByVal folder As ReportFragmentFolder, ByVal isNew As Boolean) As Boolean
        ' the folder window's location is picked from the folders as the store file holds them
        WriteStore(StorePathName, m_Folders, m_Fragments)
        Using form As New ReportFolderForm()
            form.FolderType = ReportFolderForm.FolderTypes.Fragment
            form.DataSource = Me.DataSource
            form.ReportFolder = folder
            form.ParentGUID = folder.ParentGUID
            form.IsNew = isNew
            If form.ShowDialog(Me) <> DialogResult.OK Then Return False
            folder.ParentGUID = form.ParentGUID
            Return True
        End Using
    End Function

    ''' <summary>
    ''' The GUID of the selected folder ("" for the store itself).
    ''' </summary>
    Private Function SelectedFolderGUID() As String
        Dim node As TreeNode = trvFolders.SelectedNode
        If node IsNot Nothing AndAlso TypeOf node.Tag Is ReportFragment Then node = node.Parent
        If node IsNot Nothing AndAlso TypeOf node.Tag Is ReportFragmentFolder Then Return CType(node.Tag, ReportFragmentFolder).GUID
        Return ""
    End Function

    ''' <summary>
    ''' Fills the tree: the store's node, its folders and, in each, its fragments.
    ''' </summary>
    Public Sub LoadFolders()
        trvFolders.Nodes.Clear()
        Dim root As TreeNode = trvFolders.Nodes.Add(StorePathName, Path.GetFileName(StorePathName), 0, 0)
        root.Tag = Me.DataSource
        RefreshTree(root)
        root.Expand()
        trvFolders.SelectedNode = root
        ' the list follows the selection also where the tree has no handle yet to raise AfterSelect
        trvFolders_AfterSelect(trvFolders, New TreeViewEventArgs(root))
    End Sub

    Public Sub ShowNewMDBReportFragmentWizard()
    End Sub

#End Region

#Region "Form Events"

    Private Sub ActivateForm(sender As System.Object, e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub ReportFragmentLibraryForm_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub ReportFragmentLibraryForm_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub


#End Region

    Private Sub m_sStorePathName_Changed()
        StorePathToolStripStatusLabel.Text = m_sStorePathName
    End Sub

    Private Sub SplitContainer1_Panel1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#Region "Tree Events"
    Private Sub trvFolders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvFolders.AfterSelect
        'make sure all items are deselected in the list.  Although they may be highlighted
        'from the previous focus.
        If trvFolders.SelectedNode IsNot Nothing Then
            ' TreeNode.Index is the position among the node's siblings only, so two folders under
            ' different parents can share the same value.
            m_nCurrTree = trvFolders.SelectedNode.Index

            ' A value of -1 means no list item is current. RefreshStatusBar leaves the count label
            ' unchanged while it holds -1.
            m_nCurrList = -1
            ' Clear the selection before reloading, so items from the previous folder do not stay
            ' selected.
            For Each node As Windows.Forms.ListViewItem In lsvItems.Items
                node.Selected = False
            Next
            RefreshListView()
            ' The first flag is true for either the store file node or a folder node. The second
            ' flag is true only for a folder.
            RefreshListItems((TypeOf trvFolders.SelectedNode.Tag Is MIROVAN.DataEngine.Core.DataSource Or _
                             TypeOf trvFolders.SelectedNode.Tag Is ReportFragmentFolder), _
                             TypeOf trvFolders.SelectedNode.Tag Is ReportFragmentFolder)
        End If
        ' This runs even when no node is selected, so the status bar is refreshed in every case.
        RefreshStatusBar()
    End Sub

    Private Sub lsvItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lsvItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
#End Region

    Private Sub lsvItems_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lsvItems.MouseDoubleClick
        ' Late-bound call on sender: it needs Option Strict Off, and it throws
        ' MissingMemberException at run time if the sender's type has no Clicked member.
        sender.Clicked()
    End Sub
    Private Sub trvFolders_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvFolders.MouseDoubleClick

    End Sub
    Private Sub trvFolders_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFolders.NodeMouseClick
    End Sub

#Region "Click Events"

    ''' <summary>
    ''' Deletes the items selected in the list (or, with none, the selected folder), a folder with
    ''' what it holds.
    ''' </summary>
    Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click, DeleteToolStripButton.Click, DeleteItemContextMenuItem.Click
        Dim items As New List(Of Object)
        For Each item As ListViewItem In lsvItems.SelectedItems
            items.Add(item.Tag)
        Next
        If items.Count = 0 AndAlso trvFolders.SelectedNode IsNot Nothing AndAlso TypeOf trvFolders.SelectedNode.Tag Is ReportFragmentFolder Then
            items.Add(trvFolders.SelectedNode.Tag)
            trvFolders.SelectedNode = trvFolders.SelectedNode.Parent
        End If
        For Each item As Object In items
            DeleteItem(item)
        Next
        If items.Count > 0 Then
            IsDirty = True
            RefreshScreen()
        End If
    End Sub

    ''' <summary>
    ''' The tree's Delete Folder deletes the selected folder, whatever the list has selected.
    ''' </summary>
    Private Sub TreeDeleteContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeDeleteContextMenuItem.Click
        lsvItems.ClearSelection()
        mnuFileDelete_Click(sender, e)
    End Sub

    Private Sub DeleteItem(ByVal item As Object)
        If TypeOf item Is ReportFragment Then m_Fragments.Remove(CType(item, ReportFragment))
        If TypeOf item Is ReportFragmentFolder Then
            Dim folder As ReportFragmentFolder = CType(item, ReportFragmentFolder)
            m_Folders.Remove(folder)
            m_Fragments.RemoveAll(Function(fragment) fragment.FolderGUID = folder.GUID)
            For Each child As ReportFragmentFolder In m_Folders.Where(Function(f) f.ParentGUID = folder.GUID).ToArray()
                DeleteItem(child)
            Next
        End If
    End Sub

#End Region

#Region "Loading Storage Data"

    ''' <summary>
    ''' Reads the store file's folders and fragments (an empty store where there is no file yet)
    ''' and shows them.
    ''' </summary>
    Public Sub LoadData()
        Loading = True
        If String.IsNullOrEmpty(StorePathName) Then StorePathName = DefaultStoreFile
        If Me.DataSource Is Nothing Then Me.DataSource = New MIROVAN.DataEngine.Core.DataSource(DataEngine.Core.DataSourceTypes.XML, StorePathName)
        Try
            ReadStore(StorePathName, m_Folders, m_Fragments)
        Catch ex As Exception
            ShowError("The fragment store " & StorePathName & " can't be read", If(ex.InnerException, ex))
        End Try
        IsDirty = False
        LoadFolders()
        Loading = False
    End Sub

    ''' <summary>
    ''' Reads a store file: a ReportFragmentStore element holding the folders and fragments, each
    ''' of their own properties an element.
    ''' </summary>
    Public Shared Sub ReadStore(ByVal storeFile As String, ByVal folders As IList(Of ReportFragmentFolder), ByVal fragments As IList(Of ReportFragment))
        folders.Clear()
        fragments.Clear()
        If Not File.Exists(storeFile) Then Exit Sub
        Dim store As XElement = XDocument.Load(storeFile).Root
        For Each element As XElement In store.Elements("ReportFragmentFolder")
            folders.Add(FromElement(Of ReportFragmentFolder)(element))
        Next
        For Each element As XElement In store.Elements("ReportFragment")
            fragments.Add(FromElement(Of ReportFragment)(element))
        Next
    End Sub

    ''' <summary>
    ''' Writes the folders and fragments to a store file.
    ''' </summary>
    Public Shared Sub WriteStore(ByVal storeFile As String, ByVal folders As IEnumerable(Of ReportFragmentFolder), ByVal fragments As IEnumerable(Of ReportFragment))
        Dim store As New XElement("ReportFragmentStore")
        For Each folder As ReportFragmentFolder In folders
            store.Add(ToElement(folder))
        Next
        For Each fragment As ReportFragment In fragments
            store.Add(ToElement(fragment))
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(storeFile))
        store.Save(storeFile)
    End Sub

    Private Shared Function ToElement(ByVal item As Object) As XElement
        Dim element As New XElement(item.GetType().Name)
        For Each prop As Reflection.PropertyInfo In StoreProperties(item.GetType())
            Dim value As Object = prop.GetValue(item, Nothing)
            If value IsNot Nothing Then element.Add(New XElement(prop.Name, ComponentModel.TypeDescriptor.GetConverter(prop.PropertyType).ConvertToInvariantString(value)))
        Next
        Return element
    End Function

    Private Shared Function FromElement(Of T As New)(ByVal element As XElement) As T
        Dim item As New T()
        For Each prop As Reflection.PropertyInfo In StoreProperties(GetType(T))
            Dim value As XElement = element.Element(prop.Name)
            If value IsNot Nothing Then prop.SetValue(item, ComponentModel.TypeDescriptor.GetConverter(prop.PropertyType).ConvertFromInvariantString(value.Value), Nothing)
        Next
        Return item
    End Function

    ''' <summary>
    ''' The properties a folder or fragment keeps in the store: its own read/write ones, those the
    ''' XML leaves out (XmlIgnore) excepted.
    ''' </summary>
    Private Shared Function StoreProperties(ByVal type As Type) As IEnumerable(Of Reflection.PropertyInfo)
        Return type.GetProperties().Where(Function(p) p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 AndAlso
                                              (p.DeclaringType Is GetType(ReportFolder) OrElse p.DeclaringType Is GetType(ReportFragment)) AndAlso
                                              Not p.IsDefined(GetType(Xml.Serialization.XmlIgnoreAttribute), True))
    End Function
#End Region

    ''' <summary>
    ''' This handles lsvItems.Click, not ItemActivate, so it runs on every single click anywhere in
    ''' the list.
    ''' </summary>
    Private Sub lsvItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvItems.Click
        sender.Clicked()
    End Sub

    Private Sub mnuFileSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click
        WriteStore(StorePathName, m_Folders, m_Fragments)
        IsDirty = False
    End Sub

    ''' <summary>
    ''' Save As writes the store to the file picked, which becomes the store's file.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSaveAs.Click
        CommonDialogSave.FileName = StorePathName
        If CommonDialogSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        StorePathName = CommonDialogSave.FileName
        mnuFileSave_Click(sender, e)
        RefreshScreen()
    End Sub

    ''' <summary>
    ''' Open reads the store file picked (an empty store where it is a new name).
    ''' </summary>
    Private Sub OpenToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripButton.Click
        Using dialog As New OpenFileDialog() With {.Filter = CommonDialogSave.Filter, .CheckFileExists = False}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            StorePathName = dialog.FileName
        End Using
        LoadData()
    End Sub

    Private Sub mnuFileExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileExit.Click, mnuFileClose.Click, ExitToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Page setup, preview and print of the list; Copy puts the selected items' names on the
    ''' clipboard, a line each; Export writes the list to a CSV file.
    ''' </summary>
    Private Sub ListCommand_Click(sender As System.Object, e As System.EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrintPreview.Click, PrintPreviewToolStripButton.Click, mnuFilePrint.Click, PrintToolStripButton.Click, mnuEditCopy.Click, ExportToolStripButton.Click, mnuFileExport.Click, TreeExportContextMenuItem.Click
        If sender Is mnuFilePageSetup Then lsvItems.PageSetup()
        If sender Is mnuFilePrintPreview OrElse sender Is PrintPreviewToolStripButton Then lsvItems.PrintPreview()
        If sender Is mnuFilePrint OrElse sender Is PrintToolStripButton Then lsvItems.Print()
        If sender Is mnuEditCopy Then lsvItems.CopyText(vbCrLf, True)
        If sender Is ExportToolStripButton OrElse sender Is mnuFileExport OrElse sender Is TreeExportContextMenuItem Then lsvItems.ExportCSV()
    End Sub

    Private Sub mnuViewHideStatusBar_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewHideStatusBar.Click
        StatusStrip.Visible = Not StatusStrip.Visible
        mnuViewHideStatusBar.Checked = Not StatusStrip.Visible
    End Sub

    Private Sub mnuHelpAbout_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpAbout.Click
        ISetup.ShowAbout()
    End Sub

    Private Sub ReportFragmentLibraryForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' the list shows its items in details view, under one column of names
        lsvItems.Columns.Add("Name", 240)
        LoadData()
    End Sub

#Region "List Events"

    Private Sub lsvItems_ItemSelectionChanged(ByVal ID As Integer) Handles lsvItems.SelectedIndexChanged
    End Sub

#End Region

#Region "Form Load "

    ''' <summary>
    ''' Fills a node (the store's, or a folder's) with its sub folders and fragments.
    ''' </summary>
    Private Sub RefreshTree(Optional ByVal TreeNode As TreeNode = Nothing)
        If TreeNode Is Nothing Then TreeNode = trvFolders.SelectedNode
        If TreeNode Is Nothing Then Exit Sub
        TreeNode.Nodes.Clear()
        Dim parentGUID As String = If(TypeOf TreeNode.Tag Is ReportFragmentFolder, CType(TreeNode.Tag, ReportFragmentFolder).GUID, "")
        For Each folder As ReportFragmentFolder In m_Folders.Where(Function(f) If(f.ParentGUID, "") = parentGUID)
            Dim node As TreeNode = TreeNode.Nodes.Add(folder.GUID, folder.FolderName, 0, 0)
            node.Tag = folder
            RefreshTree(node)
        Next
        For Each fragment As ReportFragment In m_Fragments.Where(Function(f) If(f.FolderGUID, "") = parentGUID)
            TreeNode.Nodes.Add(fragment.GUID, fragment.FragmentName, 1, 1).Tag = fragment
        Next
    End Sub

    ''' <summary>
    ''' Empties the list before it is filled for another folder.
    ''' </summary>
    Private Sub RefreshListView()
        lsvItems.Items.Clear()
    End Sub

    ''' <summary>
    ''' Lists what the selected tree node holds: with hasItems, the store or folder's sub folders,
    ''' each under its name and tree image; a folder (isFolder) is marked current in the list.
    ''' </summary>
    Private Sub RefreshListItems(ByVal hasItems As Boolean, ByVal isFolder As Boolean)
        If Not hasItems OrElse trvFolders.SelectedNode Is Nothing Then Exit Sub
        For Each child As TreeNode In trvFolders.SelectedNode.Nodes
            Dim item As ListViewItem = lsvItems.Items.Add(child.Text, child.ImageIndex)
            item.Tag = child.Tag
        Next
        If isFolder AndAlso lsvItems.Items.Count > 0 Then m_nCurrList = 0
    End Sub

    Public Sub ShowFindDialog()

    End Sub

#End Region

#Region "Form Events"

    Public Sub RefreshStatusBar()

        If m_nCurrList > -1 Then
            ' Shows the list count, then the current index. For example, 12 items with m_nCurrList
            ' 3 gives "12 3".
            ItemCountToolStripStatusLabel.Text = lsvItems.Items.Count.ToString + " " + m_nCurrList.ToString
        Else
            'found none yet
        End If

    End Sub

#End Region

    Private Sub tlbButtons_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#Region "Menu Click Events"

    Private Sub mnuFileNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewFolder.Click, NewFolderToolStripMenuItem.Click, TreeNewContextMenuItem.Click
        NewFolder()
    End Sub

    Private Sub mnuFileNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewItem.Click, NewItemToolStripMenuItem.Click, NewItemContextMenuItem.Click, ToolStripMenuItem1.Click
        NewItem()
    End Sub

    ''' <summary>
    ''' Moves the items selected in the list (or, with none, the selected folder) to the folder
    ''' picked in the move window.
    ''' </summary>
    Private Sub MoveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveToolStripButton.Click, mnuEditMove.Click, MoveItemContextMenuItem.Click, TreeMoveToolStripMenuItem.Click
        Dim items As New List(Of Object)
        For Each item As ListViewItem In lsvItems.SelectedItems
            items.Add(item.Tag)
        Next
        If items.Count = 0 AndAlso trvFolders.SelectedNode IsNot Nothing AndAlso TypeOf trvFolders.SelectedNode.Tag Is ReportFragmentFolder Then items.Add(trvFolders.SelectedNode.Tag)
        If items.Count = 0 Then Exit Sub
        ' the move window lists the folders as the store file holds them
        WriteStore(StorePathName, m_Folders, m_Fragments)
        Using move As New ReportFolderMove()
            move.FolderType = ReportFolderForm.FolderTypes.Fragment
            move.DataSource = Me.DataSource
            If move.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            For Each item As Object In items
                If TypeOf item Is ReportFragment Then CType(item, ReportFragment).FolderGUID = move.FolderGUID
                If TypeOf item Is ReportFragmentFolder AndAlso CType(item, ReportFragmentFolder).GUID <> move.FolderGUID Then CType(item, ReportFragmentFolder).ParentGUID = move.FolderGUID
            Next
        End Using
        IsDirty = True
        RefreshScreen()
    End Sub

    Private Sub TreeEditContextMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeEditContextMenuItem.Click, TreePropertiesContextMenuItem.Click, PropertiesToolStripButton.Click
        EditFolder()
    End Sub

#End Region

#Region "Find Store Items"

    Private Sub lsvFindLib_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtFindLib_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

#End Region

    Private Sub btnRefreshList_Click(sender As System.Object, e As System.EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click, TreeRefreshContextMenuItem.Click
        RefreshScreen()
    End Sub

End Class
End Namespace
