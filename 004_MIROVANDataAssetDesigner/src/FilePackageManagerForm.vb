Imports MIROVAN.DataAssetEngine
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.Design
Imports MIROVAN.DataURIHelper

Imports MIROVAN.EnhControls

<LicenseProvider(GetType(MIROVAN.DataEncryptTool.Retail.LicenseProvider))>
Partial Public Class FilePackageManagerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

#Region "  Class Methods  "
    Shared Sub New()
        ' Runs once before first use; without a granted license Validate throws, and every later
        ' use of the form then fails with TypeInitializationException.
        LicenseManager.Validate(GetType(FilePackageManagerForm))
    End Sub

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

#Region "  Fields  "
    Private mLastRefresh As DateTime
    Private MRUFileManager As MIROVAN.UtilityLibrary.MRUFileManager
    Private mFileName As String
    Private mIsDirty As Boolean
    Private mIsLoading As Boolean
    Private mFileExtensions As String
    Private mIsExecuting As Boolean
    Private mCancelExecute As Boolean
    Private mCurrentPath As String
    Private mSelectedFiles As ArrayList
    Private mCurrentItem As MIROVAN.EnhControls.CShItem
    Private mLastDirectory As String
    ''' <summary>
    ''' Shared by all instances and created signaled, so waits pass until something resets it.
    ''' </summary>
    Private Shared mExecuteResetEvent As New System.Threading.ManualResetEvent(True)
    Private mActiveListView As MIROVAN.EnhControls.EnhListView
    Private mSortColumn As Integer
    Public WithEvents ExecutionProgress As frmExecutionProgress
    Private mStatusText As String
#End Region

#Region "  Event Sink  "
    ''' <summary>
    ''' Handles clauses follow whatever instance is assigned here; assigning Nothing detaches them.
    ''' </summary>
    Public WithEvents EventSink As MIROVAN.DataAssetEngine.EventSink
#End Region

    ''' <summary>
    ''' Opens a package file picked from the recent files list.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        OpenFile(fileName)
    End Sub

#Region "  Package  "
    ''' <summary>
    ''' The package the window shows and makes.
    ''' </summary>
    Public WithEvents Package As New FilePackage With {.FileItems = New FileItems}

    ''' <summary>
    ''' Writes and reads package files; the two EncryptionBase types its encryption settings
    ''' reach get XML names of their own, as the serializer needs.
    ''' </summary>
    Private Shared ReadOnly PackageSerializer As Xml.Serialization.XmlSerializer = CreatePackageSerializer()

    Private Shared Function CreatePackageSerializer() As Xml.Serialization.XmlSerializer
        Dim xmlNames As New Xml.Serialization.XmlAttributeOverrides
        xmlNames.Add(GetType(MIROVAN.DataURIHelper.EncryptionBase), New Xml.Serialization.XmlAttributes With {.XmlType = New Xml.Serialization.XmlTypeAttribute("DataURIEncryptionBase")})
        Return New Xml.Serialization.XmlSerializer(GetType(FilePackage), xmlNames)
    End Function

    Private Const PackageFilter As String = "File Packages (*.fpk)|*.fpk|All files (*.*)|*.*"

    ''' <summary>
    ''' Load sets up the three views in order: the folder tree roots, the file list on the user's
    ''' folder, and the package fields. It creates the recent files manager last, so OpenFile, which
    ''' is public and may run before Load, checks that manager for Nothing before adding to it.
    ''' </summary>
    Private Sub FilePackageManagerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The user's folder and the file system's root, each opened on demand.
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' For a home of C:\Users\me\Documents the second root is C:\. Each node's key is the full
        ' path, which BeforeExpand and AfterSelect read back as e.Node.Name.
        For Each folder As String In New String() {home, IO.Path.GetPathRoot(home)}
            AddFolderNode(ExpTree1.Nodes, folder, folder)
        Next
        ListFiles(home)
        RefreshPackage()
        ' The package files opened or saved here, for File > Recent.
        MRUFileManager = New MIROVAN.UtilityLibrary.MRUFileManager
        MRUFileManager.Initialize("Software\MIROVAN\DataAssetDesigner\FilePackageManager\MRU")
        MRUFileManager.LoadFromRegistry()
        MRUFileManager.OwnerForm = Me
    End Sub

    Private Sub AddFolderNode(ByVal nodes As TreeNodeCollection, ByVal path As String, ByVal text As String)
        ' The key carries the full path and the text carries the shown name. The empty child is a
        ' placeholder that makes the node show an expand glyph before its folder has been read.
        nodes.Add(path, text).Nodes.Add("")
    End Sub

    Private Sub ExpTree1_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles ExpTree1.BeforeExpand
        ' Only a node whose single child is the empty placeholder is filled, so each folder is
        ' read once. An empty folder ends with no children, and a folder that failed to read ends
        ' the same way, so later expansions return here until Refresh adds the placeholder back.
        If e.Node.Nodes.Count <> 1 OrElse e.Node.Nodes(0).Text <> "" Then Return
        e.Node.Nodes.Clear()
        Try
            ' Sorting the full paths with the default string comparer orders them by folder name,
            ' since all of them share the same parent prefix.
            For Each folder As String In IO.Directory.GetDirectories(e.Node.Name).OrderBy(Function(f) f)
                AddFolderNode(e.Node.Nodes, folder, IO.Path.GetFileName(folder))
            Next
        Catch ex As Exception
            ' The placeholder is already cleared, so a folder that can't be read shows no children
            ' and the error goes to the status bar.
            ToolStripStatusLabel1.Text = ex.Message
        End Try
    End Sub

    Private Sub ExpTree1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles ExpTree1.AfterSelect
        ListFiles(e.Node.Name)
    End Sub

    Private Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click, btnRefresh.Click, RefreshFileListContextMenu.Click, mnuViewRefresh.Click
        ' Go lists the folder typed in the combo box; the three refresh commands list mCurrentPath
        ' again.
        ListFiles(If(sender Is btnGo, cbPaths.Text, mCurrentPath))
    End Sub

    ''' <summary>
    ''' Lists the folders and files of the folder in the file list; a folder that can't be read
    ''' says so in the status bar.
    ''' </summary>
    Private Sub ListFiles(ByVal path As String)
        ' A missing folder leaves the list, the combo box and mCurrentPath as they were.
        If Not IO.Directory.Exists(path) Then
            ToolStripStatusLabel1.Text = "The folder " & path & " does not exist."
            Return
        End If
        ' mCurrentPath is set before reading, so a refresh after a read error retries the new
        ' folder, not the old one.
        mCurrentPath = path
        cbPaths.Text = path
        ' Only paths not already present are inserted, newest first. Contains compares strings
        ' exactly, so C:\A and c:\a are two entries.
        If Not cbPaths.Items.Contains(path) Then cbPaths.Items.Insert(0, path)
        ' The list is cleared before the try block, so a read error leaves it empty or holding
        ' only the rows added so far.
        FileListView.Items.Clear()
        Try
            For Each folder As String In IO.Directory.GetDirectories(path).OrderBy(Function(f) f)
                ' The size column is blank for folders. Tag keeps the full path, which
                ' ItemActivate, AddFiles_Click and FileProperties_Click read back.
                FileListView.Items.Add(New ListViewItem(New String() {IO.Path.GetFileName(folder), "", "Folder", IO.Directory.GetLastWriteTime(folder).ToString}) With {.Tag = folder})
            Next
            For Each file As String In IO.Directory.GetFiles(path).OrderBy(Function(f) f)
                Dim info As New IO.FileInfo(file)
                FileListView.Items.Add(New ListViewItem(New String() {info.Name, Global.Utilities.FormatLength(info.Length), info.Extension, info.LastWriteTime.ToString}) With {.Tag = file})
            Next
            ' The count includes both folders and files.
            ToolStripStatusLabel1.Text = FileListView.Items.Count & " item(s)"
        Catch ex As Exception
            ToolStripStatusLabel1.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The event passes the index of the activated row. Only a folder opens; activating a file does
    ''' nothing.
    ''' </summary>
    Private Sub FileListView_ItemActivate(ByVal id As Integer) Handles FileListView.ItemActivate
        Dim path As String = CStr(FileListView.Items(id).Tag)
        If IO.Directory.Exists(path) Then ListFiles(path)
    End Sub

    ''' <summary>
    ''' Shows the package's name, location, options, last run and items.
    ''' </summary>
    Private Sub RefreshPackage()
        ' While mIsLoading is True, PackageField_Changed returns at once, so filling the controls
        ' neither writes back into Package nor sets mIsDirty.
        mIsLoading = True
        txtPackageName.Text = Package.Name
        txtPackageLocation.Text = Package.Location
        chkCompressed.Checked = Package.ZIPCompressed
        chkEncrypted.Checked = Package.Encrypted
        txtLastBy.Text = Package.PackageUser
        txtLastDate.Text = Package.StartTime
        ' A package that has never been saved or opened shows an empty file name.
        FileNameStatusLabel.Text = If(mFileName, "")
        mIsLoading = False
        RefreshPackageList()
    End Sub

    Private Sub RefreshPackageList() Handles PackageFileRefreshContextMenu.Click
        ' The list is rebuilt from scratch, which drops the selection, so MoveFile_Click selects
        ' the moved row again afterwards. Each row's Tag is the FileItem itself, and
        ' SelectedPackageItems maps rows back through it.
        PackageListView.Items.Clear()
        For Each item As FileItem In Package.FileItems
            PackageListView.Items.Add(New ListViewItem(New String() {item.Name, Global.Utilities.FormatLength(item.Length), item.Extension, If(item.Included, "Yes", "No"), item.FileName}) With {.Tag = item})
        Next
    End Sub

    Private Sub PackageField_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPackageName.TextChanged, txtPackageLocation.TextChanged, chkCompressed.CheckedChanged, chkEncrypted.CheckedChanged
        ' Any one of the four controls changing copies all four values into Package and marks it
        ' dirty.
        If mIsLoading Then Return
        Package.Name = txtPackageName.Text
        Package.Location = txtPackageLocation.Text
        Package.ZIPCompressed = chkCompressed.Checked
        Package.Encrypted = chkEncrypted.Checked
        mIsDirty = True
    End Sub

    Private Sub btnPackageLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPackageLocation.Click, btnSetLocation.Click, mnuToolsItemPackageLocation.Click
        ' Set Location takes the folder the file list shows.
        If sender Is btnSetLocation Then
            ' Setting the text raises TextChanged, and PackageField_Changed then stores the folder
            ' in Package.Location.
            txtPackageLocation.Text = mCurrentPath
            Return
        End If
        ' The folder dialog opens on the location already entered; Cancel leaves it unchanged.
        Using dlg As New FolderBrowserDialog With {.SelectedPath = txtPackageLocation.Text}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtPackageLocation.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub NewPackage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, mnuFileNew.Click, mnuFileClose.Click
        ' New and Close replace the package without looking at mIsDirty. Because Package is
        ' WithEvents, the UpdateProgress handler moves to the new instance.
        Package = New FilePackage With {.FileItems = New FileItems}
        mFileName = Nothing
        mIsDirty = False
        txtMessageLog.Text = ""
        RefreshPackage()
    End Sub

    ''' <summary>
    ''' Adds the files (and the files of the folders) selected in the file list to the package.
    ''' </summary>
    Private Sub AddFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click, mnuEditAddFiles.Click, AddFileListContextMenu.Click, PackageFileAddContextMenu.Click
        ' Every route, the package list's Add included, takes its paths from the file list
        ' selection. Each row's Tag path, folder or file, is passed to Package.Load.
        For Each item As ListViewItem In FileListView.SelectedItems
            Package.Load(CStr(item.Tag))
        Next
        mIsDirty = True
        RefreshPackageList()
    End Sub

    Private Sub PackageFileBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PackageFileBrowseContextMenu.Click
        ' Several files can be picked, and each one is passed to Package.Load in turn.
        Using dlg As New OpenFileDialog With {.Multiselect = True}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            For Each file As String In dlg.FileNames
                Package.Load(file)
            Next
        End Using
        mIsDirty = True
        RefreshPackageList()
    End Sub

    Private Function SelectedPackageItems() As List(Of FileItem)
        ' ToList gives a separate list, so callers can remove the items from Package.FileItems
        ' while walking it. An empty selection gives an empty list.
        Return PackageListView.SelectedItems.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, FileItem)).ToList()
    End Function

    Private Sub RemoveFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click, mnuEditRemoveFiles.Click, PackageFileRemoveContextMenu.Click, PackageFileClearAllContextMenu.Click
        ' Clear All walks a copy of FileItems made with ToList, so the removals don't change the
        ' sequence being walked.
        For Each item As FileItem In If(sender Is PackageFileClearAllContextMenu, Package.FileItems.ToList(), SelectedPackageItems())
            Package.FileItems.Remove(item)
        Next
        mIsDirty = True
        RefreshPackageList()
    End Sub

    Private Sub IncludeFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PackageFileIncludedContextMenu.Click, PackageFileDiscludedContextMenu.Click
        For Each item As FileItem In SelectedPackageItems()
            ' The Included menu sets True and the Discluded menu sets False.
            item.Included = sender Is PackageFileIncludedContextMenu
        Next
        mIsDirty = True
        RefreshPackageList()
    End Sub

    ''' <summary>
    ''' Moves the selected item up or down one place, or to the top or bottom: the order in which
    ''' the package writes its files.
    ''' </summary>
    Private Sub MoveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveUpToolStripButton.Click, mnuEditMoveUp.Click, PackageFileUpContextMenu.Click, MoveDownToolStripButton.Click, mnuEditMoveDown.Click, PackageFileDownContextMenu.Click, mnuEditMoveTop.Click, PackageFileTopContextMenu.Click, mnuEditMoveBottom.Click, PackageFileBottomContextMenu.Click
        ' Only the first selected item moves.
        Dim item As FileItem = SelectedPackageItems().FirstOrDefault()
        If item Is Nothing Then Return
        Dim index As Integer = Package.FileItems.IndexOf(item)
        Dim target As Integer = index
        ' Up and down are clamped to the ends: moving up the item at index 0 leaves it at 0, and
        ' moving down the last of five items leaves it at 4.
        If sender Is MoveUpToolStripButton OrElse sender Is mnuEditMoveUp OrElse sender Is PackageFileUpContextMenu Then target = Math.Max(0, index - 1)
        If sender Is MoveDownToolStripButton OrElse sender Is mnuEditMoveDown OrElse sender Is PackageFileDownContextMenu Then target = Math.Min(Package.FileItems.Count - 1, index + 1)
        If sender Is mnuEditMoveTop OrElse sender Is PackageFileTopContextMenu Then target = 0
        If sender Is mnuEditMoveBottom OrElse sender Is PackageFileBottomContextMenu Then target = Package.FileItems.Count - 1
        ' The target is computed from the old positions, and after the removal it is at most
        ' Count, so Insert stays in range. For [A,B,C], moving A to the bottom gives index 0 and
        ' target 2, then [B,C], then [B,C,A]. Moving C up gives target 1, then [A,B], then
        ' [A,C,B].
        Package.FileItems.RemoveAt(index)
        Package.FileItems.Insert(target, item)
        mIsDirty = True
        RefreshPackageList()
        ' The rebuilt list has no selection, so the moved row is selected again at its new
        ' position.
        PackageListView.Items(target).Selected = True
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click, PackageFileSelectAllContextMenu.Click, SelectAllFileListContextMenu.Click, mnuEditInvertSelection.Click, PackageFileInvertSelectionContextMenu.Click, InvertSelectionFileListContextMenu.Click
        ' Only the file list's own Select All and Invert commands act on the file list; the Edit
        ' menu and package menu commands act on the package list.
        Dim list As MIROVAN.EnhControls.EnhListView = If(sender Is SelectAllFileListContextMenu OrElse sender Is InvertSelectionFileListContextMenu, FileListView, PackageListView)
        If sender Is mnuEditInvertSelection OrElse sender Is PackageFileInvertSelectionContextMenu OrElse sender Is InvertSelectionFileListContextMenu Then
            list.InvertSelection()
        Else
            list.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Packages the included files into the package's zip file, logging each file and the result.
    ''' </summary>
    Private Sub Execute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExecutePackage.Click, mnuToolsExecute.Click, ExecuteContextMenuItem.Click
        ' Execute runs on the calling thread, so mIsExecuting is True only while that call is in
        ' progress. Progress lines reach the cleared log through Package_UpdateProgress during the
        ' call.
        mIsExecuting = True
        txtMessageLog.Text = ""
        Dim done As Boolean = Package.Execute()
        mIsExecuting = False
        ' On success the message gives the packaged count and zip name; on failure it gives the
        ' package's ExecuteStatus text.
        Dim status As String = If(done, "Packaged " & Package.PackageCount & " file(s) into " & Package.GetZipFilename(), "Error: " & Package.ExecuteStatus.Status)
        txtMessageLog.Text &= status & vbCrLf
        ToolStripStatusLabel1.Text = status
        ' The warning label and picture show only after a failed run and are cleared by a
        ' successful one.
        lblWarning.Text = If(done, "", status)
        picWarning.Visible = Not done
        ' The fields are shown again after the run, so changes Execute made to the package, such
        ' as the last user and start time, become visible.
        RefreshPackage()
    End Sub

    Private Sub btnStopExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStopExecute.Click
        Package.Cancel()
    End Sub

    Private Sub Package_UpdateProgress(ByVal sender As Object, ByVal filename As String, ByVal filesize As Integer, ByVal filenumber As Integer, ByVal filecount As Integer) Handles Package.UpdateProgress
        ' Each file adds one line, for example "3/10 report.txt".
        txtMessageLog.Text &= filenumber & "/" & filecount & " " & filename & vbCrLf
    End Sub

    ''' <summary>
    ''' Opens a package file (the package as XML).
    ''' </summary>
    Public Sub OpenFile(ByVal fileName As String)
        Try
            Using reader As New IO.StreamReader(fileName)
                ' Package is replaced only after deserializing and casting succeed. On any error
                ' the previous package, mFileName and mIsDirty stay as they were, and only the
                ' status bar changes.
                Package = DirectCast(PackageSerializer.Deserialize(reader), FilePackage)
            End Using
            ' A package read from XML that has no file items gets an empty collection, so the
            ' loops over FileItems still work.
            If Package.FileItems Is Nothing Then Package.FileItems = New FileItems
            mFileName = fileName
            mIsDirty = False
            RefreshPackage()
            ' A file joins the recent list only after it has opened successfully.
            If MRUFileManager IsNot Nothing Then MRUFileManager.Add(fileName)
        Catch ex As Exception
            ToolStripStatusLabel1.Text = "Error: " & ex.Message
        End Try
    End Sub

    Private Sub Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click, mnuFileOpenProject.Click
        Using dlg As New OpenFileDialog With {.Filter = PackageFilter}
            If dlg.ShowDialog(Me) = DialogResult.OK Then OpenFile(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the package to its file, asking for one where it has none (or for Save As).
    ''' </summary>
    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, mnuFileSave.Click, mnuFileSaveAs.Click
        ' Save As always asks for a path, and so does Save for a package that has never been
        ' saved.
        Dim path As String = If(sender Is mnuFileSaveAs, Nothing, mFileName)
        If String.IsNullOrEmpty(path) Then
            ' The suggested name is the package name with .fpk added, for example "Backup" becomes
            ' Backup.fpk.
            Using dlg As New SaveFileDialog With {.Filter = PackageFilter, .FileName = Package.GetPackageName() & ".fpk"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                path = dlg.FileName
            End Using
        End If
        ' An existing file is overwritten. A write error is not caught here, and mFileName,
        ' mIsDirty and the recent list change only after a successful write.
        Using writer As New IO.StreamWriter(path)
            PackageSerializer.Serialize(writer, Package)
        End Using
        mFileName = path
        mIsDirty = False
        FileNameStatusLabel.Text = path
        If MRUFileManager IsNot Nothing Then MRUFileManager.Add(path)
    End Sub

    ''' <summary>
    ''' Shows the file properties window for the selected package item, or for the file selected in
    ''' the file list; its OK sets the item's options (the list then shows them).
    ''' </summary>
    Private Sub FileProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PackageFilePropertiesContextMenu.Click, FilePropertiesListContextMenu.Click, PropertiesToolStripButton.Click, mnuFileProperties.Click, btnProperties.Click
        Dim item As FileItem = Nothing
        If sender Is PackageFilePropertiesContextMenu Then
            ' Only the package list's context menu uses the package selection, and only its first
            ' item. Every other sender uses the first file list selection.
            item = SelectedPackageItems().FirstOrDefault()
        ElseIf FileListView.SelectedItems.Count > 0 Then
            Dim file As String = CStr(FileListView.SelectedItems(0).Tag)
            ' This item is built only for the dialog and is not added to Package.FileItems.
            item = New FileItem With {.FileName = file, .Name = IO.Path.GetFileName(file), .Extension = IO.Path.GetExtension(file)}
        End If
        If item Is Nothing Then Return
        If item.LocationURI Is Nothing Then item.LocationURI = New Uri(IO.Path.GetDirectoryName(IO.Path.GetFullPath(item.FileName))).AbsoluteUri
        Using properties As New FilePackagePropertiesForm With {.FileItem = item, .FileName = item.FileName}
            properties.LoadData()
            properties.ShowDialog(Me)
            ' The list is redrawn whatever the dialog returns, so an OK shows the item's new
            ' options.
            RefreshPackageList()
        End Using
    End Sub

    ''' <summary>
    ''' Find: the find window over the file list.
    ''' </summary>
    Private Sub Find_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindToolStripButton.Click, mnuEditSearch.Click
        ' Each click opens another modeless search window, owned by this form, over FileListView.
        Dim search As New frmSearchText With {.lsvItems = FileListView}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' The tree's Find Node: the find window on the folder tree.
    ''' </summary>
    Private Sub FindNode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindNodeTreeViewContextMenu.Click
        ' Same as Find_Click, but the window searches the folder tree.
        Dim search As New frmSearchText("", "Find") With {.SearchControl = ExpTree1}
        search.Show(Me)
    End Sub

    Private Sub ExportList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExportList.Click
        PackageListView.ExportCSV()
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click, mnuFilePrint.Click
        PackageListView.Print()
    End Sub

    Private Sub PrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click, mnuFilePrintPreview.Click
        PackageListView.PrintPreview()
    End Sub

    Private Sub View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewLargeIcons.Click, mnuViewSmallIcons.Click, mnuViewListDetails.Click
        ' Any sender other than Large Icons or Small Icons selects the Details view.
        FileListView.View = If(sender Is mnuViewLargeIcons, View.LargeIcon, If(sender Is mnuViewSmallIcons, View.SmallIcon, View.Details))
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewHideStatusBar.Click
        ' The menu toggles the status bar, hiding or showing it on alternate clicks.
        StatusBarStrip.Visible = Not StatusBarStrip.Visible
    End Sub

    Private Sub TreeNode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandNodeTreeViewContextMenu.Click, CollapseNodeTreeViewContextMenu.Click, RefreshTreeViewContextMenu.Click
        Dim node As TreeNode = ExpTree1.SelectedNode
        If node Is Nothing Then Return
        ' Refresh collapses the node and puts the placeholder back, so BeforeExpand reads the
        ' folder again the next time the node opens.
        If sender Is RefreshTreeViewContextMenu Then
            ' Read again when next opened.
            node.Collapse()
            node.Nodes.Clear()
            node.Nodes.Add("")
        ElseIf sender Is ExpandNodeTreeViewContextMenu Then
            node.Expand()
        Else
            node.Collapse()
        End If
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripButton.Click, mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The message log's Copy (all its text), Print and Preview (a TextReport over its text).
    ''' </summary>
    Private Sub LogText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click, TextPrintToolStripMenuItem.Click, TextPreviewToolStripMenuItem.Click
        ' An empty log does nothing; Clipboard.SetText throws on an empty string.
        If txtMessageLog.Text = "" Then Return
        If sender Is TextCopyToolStripMenuItem Then
            Clipboard.SetText(txtMessageLog.Text)
            Return
        End If
        Using report As New MIROVAN.EnhControls.TextReport With {.Text = txtMessageLog.Text}
            ' The report is disposed as soon as Print or PrintPreview returns.
            If sender Is TextPrintToolStripMenuItem Then report.Print() Else report.PrintPreview()
        End Using
    End Sub

    ''' <summary>
    ''' The message log's Select chooses all its text.
    ''' </summary>
    Private Sub LogSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSelectToolStripMenuItem.Click
        EditCommands.Run(EditCommands.Target(sender, Me), sender)
    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
        If sender Is mnuHelpAbout Then MIROVAN.DataAssetDesigner.ISetup.ShowAbout() Else MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    ''' <summary>
    ''' The recent package files: the one picked opens (OpenMRUFile).
    ''' </summary>
    Private Sub mnuFileRecent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileRecent.Click
        ' The recent files window works on this form's MRUFileManager, the instance Load
        ' registered this form with as owner.
        Using recent As New RecentFilesForm With {.MRUFile = MRUFileManager}
            recent.ShowDialog(Me)
        End Using
    End Sub
#End Region

End Class
