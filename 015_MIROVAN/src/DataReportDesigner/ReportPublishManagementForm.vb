' Manages a store file of report publishes in a window: LoadData reads folders and publishes from
' one XML file into the Folders and Publishes collections, LoadFolders builds the folder tree from
' them, and LoadItems fills the publish list for the selected folder and empties the log list
' below it. Selections drive the screen: picking a folder rebuilds the publish list, and picking a
' publish shows its logs newest first. New, edit, delete and publish each change the in-memory
' collections, write the whole store back through SaveStore and then rebuild the list. Rows carry
' their ReportPublish or PublishLog in Tag, and folder nodes carry their folder GUID as node name;
' that is how a selection is turned back into data. StorePathName must be set before the form
' loads, or it falls back to the default store folder.
Namespace DataReportDesigner
Public Class ReportPublishManagementForm

    ''' <summary>
    ''' Filled once by the shared constructor. Load appends the store file name to it when
    ''' StorePathName is empty. Being shared, a change here affects every form loaded afterwards.
    ''' </summary>
    Public Shared Property DefaultStoreFile As String

    Private ChangesMade As Boolean
    ''' <summary>
    ''' True only while LoadData reads the store and rebuilds the tree.
    ''' lsvItems_SelectedIndexChanged skips reloading the log while it is set, because the list is
    ''' being cleared and rebuilt at that time.
    ''' </summary>
    Private Loading As Boolean
    Private StartWidth, StartHeight As Int16
    Private StoreLoaded As Boolean
    Private LastNodeName As String
    Private XmlFileName As String
    Private StoreDocument As DataEngine.Core.DataSource
    ''' <summary>
    ''' Folders and Publishes are the form's in-memory copy of the store. Both are created with the
    ''' form, so they are never Nothing. LoadData refills them from StorePathName, and SaveStore
    ''' writes both back together.
    ''' </summary>
    Private Folders As New ReportPublishFolders
    Private Publishes As New ReportPublishes

    ''' <summary>
    ''' Runs once, before the first use of the class, so DefaultStoreFile is set before any instance
    ''' loads. An exception from the settings load surfaces as a TypeInitializationException on that
    ''' first use.
    ''' </summary>
    Shared Sub New()
        'Default store file
        Dim homelocation As String
        Rentelor_Integrator.IntegratorSettings.LoadSystemSettings()
        ' The value is a folder path, not a file name. For example, if Personal is "D:\Docs" the
        ' value becomes "D:\Docs\Rentelor Integrator".
        homelocation = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Rentelor Integrator"

        ReportPublishManagementForm.DefaultStoreFile = homelocation
    End Sub

    Public Property DataSource As DataEngine.Core.DataSource
        Get
            Return StoreDocument
        End Get
        Set(value As DataEngine.Core.DataSource)
            StoreDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Full path of the XML store file. LoadData and SaveStore read it, and it is shown in the
    ''' status bar and the tree root's tooltip. Set it before showing the form to use a store other
    ''' than the default. EditItem also takes its directory as the publishing folder.
    ''' </summary>
    Public Property StorePathName As String
        Get
            Return XmlFileName
        End Get
        Set(value As String)
            XmlFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Only the first selected row counts, so with several rows selected, delete, publish and the
    ''' log view act on that one. Returns Nothing when no row is selected, and each caller checks
    ''' for that before reading Tag.
    ''' </summary>
    Public ReadOnly Property SelectedItem As ListViewItem
        Get
            If lsvItems.SelectedItems.Count = 0 Then Return Nothing
            Return lsvItems.SelectedItems(0)
        End Get
    End Property

#Region "Load and Populate Data"

    Private Sub mnuFilePageSetup_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub mnuViewHideStatusBar_CheckedChanged(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub ReportPublishManagementForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub ReportPublishManagementForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub ReportPublishManagementForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The store file sits in the default store folder.
        If String.IsNullOrEmpty(StorePathName) Then StorePathName = DefaultStoreFile & "\ReportPublishes.xml"
        ' Attached before LoadData, so selection changes during the first build already pass
        ' through the Loading guard.
        AddHandler lsvItems.ListView.SelectedIndexChanged, AddressOf lsvItems_SelectedIndexChanged
        LoadData()
    End Sub

    Private Sub InitializeUi()
    End Sub

    Private Sub trvFolders_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvFolders.AfterSelect
        ' Each folder selection rebuilds the publish list, which also empties the log until a
        ' publish is picked.
        LoadItems()
    End Sub

    Private Sub trvFolders_AfterExpand(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub trvFolders_AfterCollapse(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub trvFolders_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub trvFolders_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub trvFolders_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub trvFolders_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub BindToDataSource()
    End Sub

    Private Sub LoadGroups()
    End Sub

    ''' <summary>
    ''' Re-reads the whole store from disk, replacing the in-memory collections, then rebuilds the
    ''' tree and the list. The tree returns to the root because LoadFolders selects it.
    ''' </summary>
    Public Sub LoadData()
        Loading = True
        Try
            ' Folders and publishes are read from the same file, and a failure in either one lands
            ' in the Catch below.
            Folders.LoadFolders(StorePathName)
            Publishes.LoadFolders(StorePathName)
            StoreLoaded = True
        Catch ex As Exception
            ' On any read failure both collections are emptied, even if the folders had already
            ' loaded, so the tree and list never show half a store.
            Folders.Clear()
            Publishes.Clear()
            StoreLoaded = False
            MessageBox.Show("The Report Publish store could not be read: " & ex.Message, "Report Distribution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' LoadFolders runs while Loading is still True. Selecting the root there can raise
        ' AfterSelect and rebuild the list, and the guard keeps that rebuild's selection changes
        ' from reloading the log.
        LoadFolders()
        Loading = False
        ' The list is built once more with Loading False, so it matches the freshly loaded
        ' publishes whether or not AfterSelect fired.
        LoadItems()
        RefreshStatusBar()
    End Sub

    Private Sub LoadItems()
        ' The publishes of the selected folder in their publish order; the root holds those of no
        ' folder. The list's columns are set each time, as Mono's list Refresh drops them.
        SetupItemColumns()
        lsvItems.Items.Clear()
        Dim node As TreeNode = trvFolders.SelectedNode
        ' A folder node's Name is its folder GUID (see AddFolderNodes), and no selection or the
        ' root both map to the empty string. For example, the root lists a publish whose
        ' FolderGUID is Nothing or empty, while a node named abc lists only publishes with
        ' FolderGUID abc.
        Dim folderGUID As String = If(node Is Nothing OrElse node.Parent Is Nothing, "", node.Name)
        ' OrderBy is stable, so publishes with equal PublishOrder keep the order they have in the
        ' store.
        For Each publish As ReportPublish In Publishes.OrderBy(Function(p) p.PublishOrder)
            If If(publish.FolderGUID, "") = folderGUID Then AddReport(publish)
        Next
        UpdateItemCount()
        ' No row is selected after the rebuild, so this leaves the log empty. Callers that want a
        ' log shown reselect a row first.
        LoadLogItems()
    End Sub

    ''' <summary>
    ''' Shows the logs of the first selected publish, newest first by TimeStamp. The Tag cast relies
    ''' on AddReport having stored the ReportPublish on every row of lsvItems.
    ''' </summary>
    Private Sub LoadLogItems()
        SetupLogColumns()
        lsvLog.Items.Clear()
        If SelectedItem Is Nothing Then Exit Sub
        Dim publish As ReportPublish = DirectCast(SelectedItem.Tag, ReportPublish)
        ' A publish with no Logs collection shows an empty log instead of failing.
        If publish.Logs Is Nothing Then Exit Sub
        For Each log As PublishLog In publish.Logs.OrderByDescending(Function(l) l.TimeStamp)
            AddLog(log)
        Next
    End Sub

    Private Sub lsvItems_DoubleClick(sender As Object, e As System.EventArgs)
        PublishItem()
    End Sub

    Private Sub SelectTreeNode(Optional ByVal aNode As TreeNode = Nothing)
    End Sub

    Private Sub ClearItems()
    End Sub

    ''' <summary>
    ''' PopulateLine overwrites the text given to Items.Add. The Tag is what later code reads back
    ''' to find the publish behind a row.
    ''' </summary>
    Private Sub AddReport(ByVal aReportPublish As ReportPublish)
        Dim item As ListViewItem = lsvItems.Items.Add(aReportPublish.ReportName)
        item.Tag = aReportPublish
        PopulateLine(aReportPublish, item)
    End Sub

    Private Sub AddLog(ByVal aPublishLog As PublishLog)
        Dim item As ListViewItem = lsvLog.Items.Add(aPublishLog.TimeStamp.ToString())
        item.Tag = aPublishLog
        PopulateLine(aPublishLog, item)
    End Sub

    Public Sub PopulateLine(ByVal aReportPublish As ReportPublish, ByVal aItem As ListViewItem)
        ' The row's own text is its first subitem, so after Clear the Text is set again before the
        ' other cells are added. The added subitems then fall under Description, Enabled, Publish
        ' File and Last Published, matching SetupItemColumns. Clearing first lets the same method
        ' refresh an existing row without doubling its cells.
        aItem.SubItems.Clear()
        aItem.Text = aReportPublish.ReportName
        aItem.SubItems.Add(aReportPublish.Description)
        aItem.SubItems.Add(If(aReportPublish.PublishEnabled, "Yes", "No"))
        ' Shows the output as a local path, or a blank when there is no publish file or no Uri.
        ' For example, a Uri built from C:\Reports\Sales.html shows as C:\Reports\Sales.html.
        aItem.SubItems.Add(If(aReportPublish.PublishFile Is Nothing OrElse aReportPublish.PublishFile.Uri Is Nothing, "", aReportPublish.PublishFile.Uri.LocalPath))
        ' DateTime.MinValue stands for never published and shows as a blank cell.
        aItem.SubItems.Add(If(aReportPublish.LastPublishedDate = DateTime.MinValue, "", aReportPublish.LastPublishedDate.ToString()))
    End Sub

    Public Sub PopulateLine(ByVal aPublishLog As PublishLog, ByVal aItem As ListViewItem)
        ' Same clear-then-refill pattern for a log row, in the order of SetupLogColumns: Date,
        ' Status, Type, Details.
        aItem.SubItems.Clear()
        aItem.Text = aPublishLog.TimeStamp.ToString()
        aItem.SubItems.Add(aPublishLog.Status.ToString())
        aItem.SubItems.Add(aPublishLog.Type.ToString())
        aItem.SubItems.Add(aPublishLog.Details)
    End Sub

    Public Sub LoadLog()
        LoadLogItems()
    End Sub

    ''' <summary>
    ''' Details view is needed for the columns to show, and widths are in pixels. The column order
    ''' here must stay in step with the publish overload of PopulateLine.
    ''' </summary>
    Private Sub SetupItemColumns()
        lsvItems.View = View.Details
        lsvItems.FullRowSelect = True
        lsvItems.Columns.Clear()
        lsvItems.Columns.Add("Report", 160)
        lsvItems.Columns.Add("Description", 200)
        lsvItems.Columns.Add("Enabled", 60)
        lsvItems.Columns.Add("Publish File", 200)
        lsvItems.Columns.Add("Last Published", 140)
    End Sub

    ''' <summary>
    ''' The column order here must stay in step with the log overload of PopulateLine.
    ''' </summary>
    Private Sub SetupLogColumns()
        lsvLog.View = View.Details
        lsvLog.FullRowSelect = True
        lsvLog.Columns.Clear()
        lsvLog.Columns.Add("Date", 140)
        lsvLog.Columns.Add("Status", 80)
        lsvLog.Columns.Add("Type", 60)
        lsvLog.Columns.Add("Details", 320)
    End Sub

    Private Sub SaveItemColumns()
    End Sub

    Private Sub SaveLogColumns()
    End Sub

    Private Sub UpdateItemCount()
        ' Counts the rows in the list, so it reports the selected folder's publishes, not the
        ' whole store.
        ItemCountToolStripStatusLabel.Text = String.Format("{0} publishes", lsvItems.Items.Count)
    End Sub

#End Region


    Public Sub RefreshScreen()
        ' Re-reading from disk drops any in-memory state a failed save left behind and resets the
        ' tree to the root.
        LoadData()
    End Sub

    Public Sub RefreshStatusBar()
        StorePathToolStripStatusLabel.Text = StorePathName
        UpdateItemCount()
    End Sub

    Private Sub EnableMenus()
    End Sub

    Private Sub EnableLogMenus()
    End Sub


#Region "Menu commands"

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditFind_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditInvertSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuViewRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewRefresh.Click
        RefreshScreen()
    End Sub

    Private Sub lsvItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    ''' <summary>
    ''' Removes the selected publish from Publishes by reference and writes the store. The remaining
    ''' publishes keep their PublishOrder values.
    ''' </summary>
    Private Sub DeleteItem()
        If SelectedItem Is Nothing Then Exit Sub
        Dim publish As ReportPublish = DirectCast(SelectedItem.Tag, ReportPublish)
        If MessageBox.Show("Delete the Report Publish '" & publish.ReportName & "'?", "Delete Report Publish", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Publishes.Remove(publish)
            SaveStore()
        End If
        ' Runs whether or not the deletion was confirmed, so in both cases the list is rebuilt and
        ' the selection and log are cleared.
        LoadItems()
    End Sub

    Private Sub mnuFileDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
        DeleteItem()
    End Sub

    Private Sub mnuFileEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileEdit.Click
        EditItem()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuFilePrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub ShowFindDialog()
    End Sub

    Private Sub mnuHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpReadMe_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpTechSupport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpWebSite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpHardwareID_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuHelpLicenseInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuFileNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileNewItem.Click
        NewItem()
    End Sub

    Private Sub mnuFileNewFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuToolsNewStore_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Function GetTreeNode(ByVal aKey As String) As TreeNode
        Return Nothing
    End Function

    Private Sub TreeNewContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeEditContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeDeleteContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeRefreshContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreePropertiesContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ListContextMenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ExitToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub RefreshToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click
        RefreshScreen()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewItem()
    End Sub

    Private Sub EditItem()
        ' The publishing window lists the folder's publishes, checked when enabled; its run keeps
        ' each one's check as its Publish Enabled and publishes the checked ones.
        If lsvItems.Items.Count = 0 Then Exit Sub
        Using frm As New ReportPublishingForm()
            ' The window gets only the rows of the current folder, not the whole store.
            ' PublishFolder is the store file's directory, for example C:\Stores for
            ' C:\Stores\ReportPublishes.xml.
            frm.PublishItems = lsvItems.Items
            frm.PublishFolder = IO.Path.GetDirectoryName(StorePathName)
            frm.LoadData()
            frm.RefreshScreen()
            frm.ShowDialog(Me)
        End Using
        ' The store is written and the list rebuilt however the dialog was closed, so what the
        ' window changed on the publishes is kept.
        SaveStore()
        LoadItems()
    End Sub

    Private Sub EditToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripButton.Click
        EditItem()
    End Sub

    Private Sub PropertiesToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ShowProperties()
    End Sub

    Private Sub ShowFolderProperties()
    End Sub

    Private Sub ShowStoreProperties()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub InvertSelectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RefreshListContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub FindToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OptionsToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        DeleteItem()
    End Sub

    Private Sub ExportListContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeCopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyFolder()
    End Sub

    Private Sub SelectAllItems()
    End Sub

    Private Sub InvertItemSelection()
    End Sub

    Private Sub ExportList()
    End Sub

    Private Sub ExportToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeFindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub FindListContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditMove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveItem()
    End Sub

    Private Sub mnuFileExport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuFileImport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ImportToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ExportItem()
    End Sub

    Private Sub ImportItem()
    End Sub

    Private Sub TreeExportContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeImportContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ExportFolder()
    End Sub

    Private Sub ImportFolder()
    End Sub

    Private Sub TreeMoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveFolder(Optional ByVal confirm As Boolean = False)
    End Sub

    Private Sub mnuFileProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub NewItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub EditItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DeleteItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TreeContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub CopyItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyItem()
    End Sub

    ''' <summary>
    ''' Adds a publish to the selected folder and saves the store. With no publish given, one is
    ''' built from a report file the user picks. A publish that is passed in is used as is, apart
    ''' from the fields set below.
    ''' </summary>
    Public Sub NewItem(Optional ByVal aReportPublish As ReportPublish = Nothing, Optional ByVal aCopy As Boolean = False)
        ' A new publish of a report definition file; its output goes beside it as HTML.
        If aReportPublish Is Nothing Then
            Using dlg As New OpenFileDialog()
                dlg.Title = "New Report Publish"
                dlg.Filter = "Report files (*.drs;*.drt;*.xml)|*.drs;*.drt;*.xml|All files (*.*)|*.*"
                ' Cancelling still rebuilds the list, which clears the selection and log, before
                ' leaving.
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then LoadItems() : Exit Sub
                ' Picking C:\Reports\Sales.drt gives ReportName Sales and a publish file Uri for
                ' C:\Reports\Sales.html. New publishes start enabled, with logging on and a file
                ' destination.
                aReportPublish = New ReportPublish() With {.ReportName = IO.Path.GetFileNameWithoutExtension(dlg.FileName), .ReportSource = Global.MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, .ReportFile = dlg.FileName, .PublishEnabled = True, .PublishLogging = True, .PublishLocation = ReportPublish.PublishLocations.File, .PublishFile = New DataReportEngine.PublishFile(New Uri(IO.Path.ChangeExtension(dlg.FileName, ".html"))) With {.Type = DataReportEngine.PublishFile.PublishTypes.HTML}}
            End Using
        End If
        Dim node As TreeNode = trvFolders.SelectedNode
        ' A fresh GUID is assigned even to a passed-in publish, so a copy does not share the
        ' identity of its source.
        aReportPublish.GUID = Guid.NewGuid().ToString()
        ' Uses the same folder mapping as LoadItems: the root or no selection gives an empty
        ' FolderGUID, so the new publish appears in the list being shown.
        aReportPublish.FolderGUID = If(node Is Nothing OrElse node.Parent Is Nothing, "", node.Name)
        ' Using the count puts the new publish after the others when their orders run from 0 to
        ' Count-1. With 3 publishes it gets PublishOrder 3 and sorts last.
        aReportPublish.PublishOrder = Publishes.Count
        ' Records the signed-in user name and the local time.
        aReportPublish.CreatedBy = Environment.UserName
        aReportPublish.CreatedDate = Now
        ' Makes sure the new publish always has a log collection.
        If aReportPublish.Logs Is Nothing Then aReportPublish.Logs = New PublishLogs()
        Publishes.Add(aReportPublish)
        SaveStore()
        LoadItems()
    End Sub

    Private Sub DeleteFolder()
    End Sub

    Private Sub NewFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub NewFolder(Optional ByVal aFolder As ReportPublishFolder = Nothing, Optional ByVal aCopy As Boolean = False)
    End Sub

    Public Sub EditFolder()
    End Sub

    Private Sub NewItemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub LoadFolders()
        ' Rebuilds the tree from Folders under a single root keyed ROOT, whose empty parent GUID
        ' picks the top-level folders. Selecting the root at the end shows the publishes with no
        ' folder and can raise AfterSelect, which rebuilds the list.
        trvFolders.Nodes.Clear()
        Dim root As TreeNode = trvFolders.Nodes.Add("ROOT", "Report Publishes")
        root.ToolTipText = StorePathName
        AddFolderNodes(root, "")
        ' ExpandAll opens every level, because the nodes are rebuilt from scratch and keep no
        ' expanded state.
        root.ExpandAll()
        trvFolders.SelectedNode = root
    End Sub

    ''' <summary>
    ''' Adds below the node the folders whose parent is the given folder, each with its own.
    ''' </summary>
    Private Sub AddFolderNodes(ByVal aNode As TreeNode, ByVal aParentGUID As String)
        ' Each call scans all of Folders, and the recursion happens once per added folder, so n
        ' folders take about n times n checks. A ParentGUID of Nothing counts as top level, and a
        ' folder whose ParentGUID matches no shown folder is never added.
        For Each folder As ReportFolder In Folders
            If If(folder.ParentGUID, "") = aParentGUID Then
                ' The node key is the folder GUID, which LoadItems and NewItem read back as
                ' node.Name to match publishes to folders.
                Dim node As TreeNode = aNode.Nodes.Add(folder.GUID, folder.FolderName)
                node.Tag = folder
                AddFolderNodes(node, folder.GUID)
            End If
        Next
    End Sub

    Private Function AddTreeNode(ByRef aTreeView As TreeView, ByVal aParentKey As String, ByVal aKey As String, ByVal aText As String, ByVal aImage As Object, Optional ByVal aSelectedImage As Object = Nothing) As TreeNode
        Return Nothing
    End Function

    Private Function FindTreeNode(ByRef aTreeView As TreeView, ByVal aKey As String, ByVal aStartNode As TreeNode) As TreeNode
        Return Nothing
    End Function

    Private Sub RemoveTreeNode(ByRef aTreeView As TreeView, ByVal aNode As TreeNode)
    End Sub

    Private Function AddChildNode(ByRef aTreeView As TreeView, ByVal aKey As String, ByVal aText As String, ByVal aImage As Object, Optional ByVal aSelectedImage As Object = Nothing) As Object
        Return Nothing
    End Function

    Private Sub ExpandFolders()
    End Sub

    Private Sub SaveTreeState()
    End Sub

    Private Sub RestoreTreeState()
    End Sub

    Private Sub CountNodes(ByVal aNodes As TreeNodeCollection, ByRef aCount As Integer)
    End Sub

    Private Sub ClearNodes(ByVal aNodes As TreeNodeCollection)
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub StoreOpionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ItemPropertiesContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OpenStore()
    End Sub

    ''' <summary>
    ''' Writes folders and publishes together to StorePathName through the shared WriteStore. A
    ''' failure is reported but not rethrown, so callers go on to rebuild the list from the
    ''' in-memory state, which then differs from the file.
    ''' </summary>
    Private Sub SaveStore()
        Try
            ReportPublishes.WriteStore(StorePathName, Folders, Publishes)
        Catch ex As Exception
            MessageBox.Show("The Report Publish store could not be saved: " & ex.Message, "Report Distribution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub mnuFilePublish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePublish.Click
        PublishItem()
    End Sub

    Private Sub PublishItem()
        ' Publishes the selected publish (ReportPublish.Publish) and saves the store.
        If SelectedItem Is Nothing Then Exit Sub
        Dim publish As ReportPublish = DirectCast(SelectedItem.Tag, ReportPublish)
        ' Publish returns the log entry for this run. Its Status is checked after the screen is
        ' refreshed.
        Dim log As PublishLog = publish.Publish()
        SaveStore()
        ' The row's index is kept because LoadItems rebuilds the list with nothing selected. The
        ' index finds the same publish again only if the rebuilt list keeps the same order.
        Dim index As Integer = SelectedItem.Index
        LoadItems()
        lsvItems.Items(index).Selected = True
        ' The log is rebuilt for the reselected row, so the new entry shows at the top.
        LoadLogItems()
        ' The warning comes last, so the failed entry is already visible in the log behind it.
        If log.Status = DataReportEngine.ReportBuildItem.BuildStatuses.Error Then MessageBox.Show("The report could not be published: " & log.Details, "Report Distribution", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub PublishToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PublishToolStripButton.Click
        PublishItem()
    End Sub

    Private Sub PublishContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub ShowNewMDBReportPublishWizard()
    End Sub

    Private Sub CloseStore()
    End Sub

    Private Sub MoveItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ShowStoreOptions()
    End Sub

    Private Sub MoveTopItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveUpItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveItemUp()
    End Sub

    Private Sub MoveItemDown()
    End Sub

    Private Sub MoveDownItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ListContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub MoveBottomItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveItemToEnd(Optional ByVal aToTop As Boolean = False)
    End Sub

    Private Sub MoveUpToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MoveDownToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditMoveTop_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub UpdateOrder(Optional ByVal aSave As Boolean = False)
    End Sub

    Private Sub RenumberItems(Optional ByVal aSave As Boolean = False)
    End Sub

    Private Sub ReloadLog()
    End Sub

    Private Sub mnuEditMoveBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogDetailsContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogCopyContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Function MySave() As Boolean
        Return True
    End Function

    Private Function SaveChanges() As Boolean
        Return True
    End Function

    Private Sub LogExportContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogClearContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogClearAllContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogContextMenuListFind_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogRefreshContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogContextMenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogSelectAllContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LogInvertContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DesignerItemContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEditDesigner_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lsvLog_DoubleClick(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub ShowLogDetails()
    End Sub

    Private Sub lsvLog_SelectedIndexChanged(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub lsvLog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub lsvItems_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        ' While LoadData is building, the list's selection changes are ignored. Otherwise each
        ' selection change reloads the log for the first selected row.
        If Not Loading Then LoadLogItems()
    End Sub

    Private Sub ClearLog(Optional ByVal aAll As Boolean = False)
    End Sub

    Private Sub trvFolders_Enter(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub LogContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub lsvItems_Enter(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub lsvLog_Enter(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub ShowDesigner()
    End Sub

    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
End Namespace
