' Main window of the feed reader: it shows the RSS feeds of a feed store as a tree and the items
' of the chosen feed as a list. On load it takes the settings, builds the list's columns and opens
' the store named by the settings. LoadFeedTree then rebuilds the tree, with each feed node keyed
' by the feed's GUID and tagged with its FeedRSS. Selecting a feed node runs ShowFeed, which loads
' the feed if needed and fills the list; each row is tagged with its RSSItem, which the copy,
' open, mark and XML commands read back. Commands that change the store save it and rebuild the
' tree, and closing the window saves it once more.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports MIROVAN.RSSFeedEngine

Partial Public Class frmFeedMain

#Region "Api "

    ''' <summary>
    ''' COM interop layout of the OLE command text record: cmdtextf holds the flags, cwActual the
    ''' characters written, cwBuf the buffer size in characters, and rgwz the first character of the
    ''' inline text buffer.
    ''' </summary>
    Public Structure OLECMDTEXT
        Public cmdtextf As UInteger
        Public cwActual As UInteger
        Public cwBuf As UInteger
        Public rgwz As Char
    End Structure

    ''' <summary>
    ''' COM interop layout of one OLE command entry: the command id and the flags that QueryStatus
    ''' reports for it.
    ''' </summary>
    Public Structure OLECMD
        Public cmdID As UInteger
        Public cmdf As UInteger
    End Structure

    ''' <summary>
    ''' The OLE command target interface, declared by its well-known interface id so that a COM
    ''' object can be cast to it; SizeParamIndex 1 tells the marshaller that cCmds gives the length
    ''' of prgCmds.
    ''' </summary>
    <ComImport(), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("b722bccb-4e68-101b-a2bc-00aa00404770")> _
    Public Interface IOleCommandTarget
        Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInteger, <[In](), Out(), MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal prgCmds As OLECMD(), ByRef pCmdText As OLECMDTEXT)
        Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdID As UInteger, ByVal nCmdExecOpt As UInteger, ByRef pvaIn As Object, ByRef pvaOut As Object)
    End Interface

#End Region

#Region "Globals"

    ''' <summary>
    ''' Window state shared between the handlers below; the fields matter only in the methods that
    ''' set and read them.
    ''' </summary>
    Private mCommandGroup As Guid
    Private mLoading As Boolean
    Private mChanged As Boolean
    ''' <summary>
    ''' Set by StopDownload from the Stop button and checked by DownloadFeeds before each feed, so a
    ''' download stops between feeds and never partway through one.
    ''' </summary>
    Private mCancelled As Boolean
    Private mDragging As Boolean
    Private mDownloading As Boolean
    Private mSortColumn As Short
    Private mSortOrder As Short
    Private mAutoRefresh As Boolean
    ''' <summary>
    ''' mCurrentKey and mCurrentFeed are set together by ShowFeed, and they name the feed whose
    ''' items the list shows. ClearFeedTree resets the feed but not the key.
    ''' </summary>
    Private mCurrentKey As String
    Private mListFont As Font
    Private mCurrentFeed As FeedRSS
    ''' <summary>
    ''' Holds the one item viewer that OpenFeedItem keeps open; it closes any earlier viewer before
    ''' it opens the next.
    ''' </summary>
    Private mReportViewer As MIROVAN.DataAssetDesigner.HTMLReportViewerDialog

    Public WithEvents AppEvents As AppEvents

    ''' <summary>
    ''' Given by the caller before the form loads, or taken from AppUI.Settings on load;
    ''' LoadFeedStore reads the store's file name and folder from it.
    ''' </summary>
    Public Property Settings As MIROVAN.IndigoDQM.Configuration.Settings
    ''' <summary>
    ''' Replaced by a new instance on every LoadFeedStore, and shared with the Feed Store window,
    ''' which may change its folder and feeds.
    ''' </summary>
    Public WithEvents FeedStore As FeedStore

#End Region

    ''' <summary>
    ''' Order matters here: Settings must be set before LoadFeedStore reads it, and the list columns
    ''' must exist before any rows are added.
    ''' </summary>
    Private Sub frmFeedMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The feed store kept in the settings' folder, its feeds in the tree.
        If Me.Settings Is Nothing Then Me.Settings = AppUI.Settings
        ' The double-click handler goes on the inner ListView of lsvItems, since that control gets
        ' the clicks; lsvItems_DoubleClick has no Handles clause of its own.
        AddHandler Me.lsvItems.ListView.DoubleClick, AddressOf lsvItems_DoubleClick
        Me.InitializeView()
        Me.LoadFeedStore()
    End Sub

    Private Sub frmFeedMain_Shown(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub frmFeedMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the store only when one was created, so a window closed before LoadFeedStore ran
        ' does not save anything.
        If Me.FeedStore IsNot Nothing Then Me.SaveFeedStore()
    End Sub

    Private Sub frmFeedMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Sub frmFeedMain_Resize(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Column order fixes the sub-item indices used elsewhere: the title is the row text, then Date
    ''' at 1, Author at 2 and Status at 3. OpenFeedItem and MarkSelectedItems write the status into
    ''' SubItems(3), so a change here has to be carried over to them.
    ''' </summary>
    Private Sub InitializeView()
        Me.lsvItems.Columns.Clear()
        Me.lsvItems.Columns.Add("Title", 300)
        Me.lsvItems.Columns.Add("Date", 160)
        Me.lsvItems.Columns.Add("Author", 120)
        Me.lsvItems.Columns.Add("Status", 80)
    End Sub

    Private Sub trvFeeds_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvFeeds.AfterSelect
        Me.ShowSelectedNode(e.Node)
    End Sub

    Private Sub trvFeeds_GotFocus(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub lsvItems_GotFocus(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub trvFeeds_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

    End Sub

    Private Sub trvFeeds_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

    End Sub

    Private Sub trvFeeds_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

    End Sub

    Private Sub trvFeeds_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)

    End Sub

    Private Sub trvFeeds_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub

    Private Sub trvFeeds_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub

    Private Sub trvFeeds_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)

    End Sub

    Private Sub trvFeeds_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs)

    End Sub

    ''' <summary>
    ''' Empties both the tree and the list and forgets the current feed, so any command run
    ''' afterwards that needs mCurrentFeed does nothing until a feed is selected again.
    ''' </summary>
    Private Sub ClearFeedTree()
        Me.trvFeeds.Nodes.Clear()
        Me.lsvItems.Items.Clear()
        mCurrentFeed = Nothing
    End Sub

    Public Sub LoadFeedStore()
        ' The store file's folder is the settings' last folder, else the settings' own folder.
        mLoading = True
        Me.FeedStore = New FeedStore
        Me.FeedStore.FileName = Me.Settings.RSSFeedStoreFile
        ' Example: with LastFolder set to "" the store is looked for in the directory of
        ' AppDataSettingsFilePath; once SaveFeedStoreAs or the Feed Store window has stored a
        ' folder, that folder is used.
        Me.FeedStore.PathName = If(Me.Settings.General.LastFolder <> "", Me.Settings.General.LastFolder, IO.Path.GetDirectoryName(Me.Settings.AppDataSettingsFilePath))
        Me.FeedStore.Load()
        Me.LoadFeedTree()
        mLoading = False
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the store. The single root node has key "" and carries the
    ''' FeedStore as its tag, and every FeedRSS becomes a child keyed by its GUID, which is the key
    ''' GetTreeNode and ShowFeed search for. Only FeedRSS entries of FeedItems are shown. Because
    ''' the tree is cleared first, the list is empty and the status bar reads "0 Items" until a feed
    ''' is selected again.
    ''' </summary>
    Private Sub LoadFeedTree()
        Me.ClearFeedTree()
        Dim root As TreeNode = Me.AddTreeNode(Nothing, "Feeds", "", Me.FeedStore)
        For Each feed As FeedRSS In Me.FeedStore.FeedItems.OfType(Of FeedRSS)()
            ' A feed with no name of its own is labelled with GetName(); ShowFeed may later
            ' relabel it with the channel title.
            Me.AddTreeNode(root, If(feed.Name <> "", feed.Name, feed.GetName()), feed.GUID, feed)
        Next
        root.Expand()
        Me.RefreshStatusBar()
    End Sub

    Private Sub LoadFeedFolders()

    End Sub

    ''' <summary>
    ''' The program's folder under the system's temporary folder, worked out on every call and not
    ''' cached here.
    ''' </summary>
    Private Function GetAppTempFolder() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), My.Application.Info.AssemblyName)
    End Function

    Private Sub AddFeedItemNodes(ByVal parentNode As TreeNode, ByVal feed As FeedItems, Optional ByVal isNewFeed As Boolean = False, Optional ByVal item As FeedItem = Nothing)

    End Sub

    ''' <summary>
    ''' The key becomes the node's Name, which TreeNodeCollection.Find matches on; a Nothing parent
    ''' puts the node at the top level. The options argument is not read.
    ''' </summary>
    Private Function AddTreeNode(ByVal parentNode As TreeNode, ByVal text As String, ByVal key As String, ByVal tag As Object, Optional ByVal options As Object = Nothing) As TreeNode
        Dim node As New TreeNode(text) With {.Name = key, .Tag = tag}
        If parentNode Is Nothing Then Me.trvFeeds.Nodes.Add(node) Else parentNode.Nodes.Add(node)
        Return node
    End Function

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Only nodes tagged with a FeedRSS show anything; selecting the root (tagged with the
    ''' FeedStore) leaves the list as it was.
    ''' </summary>
    Private Sub ShowSelectedNode(Optional ByVal node As TreeNode = Nothing)
        If node Is Nothing Then node = Me.trvFeeds.SelectedNode
        If node IsNot Nothing AndAlso TypeOf node.Tag Is FeedRSS Then Me.ShowFeed(node.Name)
    End Sub

    Private Sub RefreshItemList()

    End Sub

    Private Sub ShowFeed(ByVal key As String, Optional ByVal reload As Boolean = False)
        ' The feed's latest items (merged with its local copy), or the local copy when the feed
        ' can't be reached.
        Dim node As TreeNode = Me.GetTreeNode(key)
        ' A key with no node (for example a feed removed since) returns quietly; the DirectCast
        ' below expects every node found this way to carry a FeedRSS, which holds for all non-root
        ' nodes that LoadFeedTree builds.
        If node Is Nothing Then Return
        mCurrentFeed = DirectCast(node.Tag, FeedRSS)
        mCurrentKey = key
        ' A feed already loaded is shown from memory unless reload is asked for, so reselecting a
        ' feed fetches nothing; Refresh and Reload pass reload=True.
        If reload OrElse Not mCurrentFeed.IsLoaded Then
            Me.Cursor = Cursors.WaitCursor
            ' Three outcomes: a live load is merged with the local copy; failing that, the local
            ' RSS file is read; failing both, only the status text changes and the list shows
            ' whatever RSS the feed still holds.
            If mCurrentFeed.Load() Then
                mCurrentFeed.Merge()
                Me.ToolStripStatusLabel2.Text = "Loaded " & mCurrentFeed.URL
            ElseIf mCurrentFeed.LoadXML(mCurrentFeed.GetLocalPathNameRSS()) Then
                Me.ToolStripStatusLabel2.Text = "Could not load " & mCurrentFeed.URL & "; showing the copy kept"
            Else
                Me.ToolStripStatusLabel2.Text = "Could not load " & mCurrentFeed.URL
            End If
            Me.Cursor = Cursors.Default
        End If
        ' Relabels the node only for feeds with no name of their own and a non-empty channel
        ' title, so names the user set are never replaced.
        If mCurrentFeed.Name = "" AndAlso mCurrentFeed.GetChannelTitle() <> "" Then node.Text = mCurrentFeed.GetChannelTitle()
        Me.ShowFeedItems(mCurrentFeed)
    End Sub

    Private Sub ShowFeedItem(ByVal key As String)

    End Sub

    ''' <summary>
    ''' Rows are rebuilt from feed.RSS.Items; a Nothing feed or a feed with no RSS gives an empty
    ''' list. Each row's Tag holds its RSSItem, the link back that the copy, open, mark and XML
    ''' commands depend on.
    ''' </summary>
    Private Sub ShowFeedItems(ByVal feed As FeedRSS)
        Me.lsvItems.Items.Clear()
        If feed IsNot Nothing AndAlso feed.RSS IsNot Nothing Then
            For Each item As RSSItem In feed.RSS.Items
                ' If with two operands takes the link only when Subject is Nothing; an empty
                ' subject stays as an empty title.
                Dim listItem As New ListViewItem(If(item.Subject, item.Link))
                listItem.SubItems.Add(If(item.PubDate, ""))
                listItem.SubItems.Add(If(item.Author, ""))
                listItem.SubItems.Add(item.GetStatusText())
                listItem.Tag = item
                Me.lsvItems.Items.Add(listItem)
            Next
        End If
        Me.UpdateTitleBar()
        Me.RefreshStatusBar()
    End Sub

    Public Function LoadItemRSS(ByVal channels As RSSChannels) As Boolean
        Return True
    End Function

    Private Sub ShowRSSItem(ByVal channel As RSSChannel, ByVal item As RSSItem)

    End Sub

    Private Sub ShowProgress()

    End Sub

    Private Sub StepProgress()

    End Sub

    Private Sub HideProgress()

    End Sub

    Public Sub RefreshScreen()

    End Sub

    Public Sub RefreshStatusBar()
        ' Example: twelve rows give "12 Items"; the count is of list rows, not of the feeds in the
        ' tree.
        Me.ToolStripStatusLabel1.Text = Me.lsvItems.Items.Count & " Items"
    End Sub

    Private Sub UpdateMenus()

    End Sub

    Private Sub UpdateToolbar()

    End Sub

    ''' <summary>
    ''' One handler serves the menu item and the toolbar button through its Handles list; the same
    ''' pattern routes the other commands below.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click
        Me.SaveFeedStore()

    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveAs.Click
        Me.SaveFeedStoreAs()
    End Sub

    Private Sub mnuFileSaveHTML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveHTML.Click
        Me.SaveAsHTML()
    End Sub

    Private Sub mnuFilePrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrintPreview.Click, PrintPreviewToolStripButton.Click
        Me.PrintPreviewFeed()
    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePrint.Click, PrintToolStripButton.Click
        Me.PrintFeed()
    End Sub

    Private Sub SaveFeedStore()
        Me.FeedStore.Save()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog returns before anything changes. Example: choosing a file named my.xml
    ''' in a folder F sets PathName to F and FileName to my.xml; both go into the settings and are
    ''' saved, so the next LoadFeedStore opens that file.
    ''' </summary>
    Private Sub SaveFeedStoreAs()
        ' The feed store under the file the user names, which the window and the settings keep from
        ' now on (as the Feed Store window keeps a folder).
        Using dialog As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .FileName = Me.FeedStore.FileName}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Me.FeedStore.PathName = IO.Path.GetDirectoryName(dialog.FileName)
            Me.FeedStore.FileName = IO.Path.GetFileName(dialog.FileName)
        End Using
        Me.Settings.General.LastFolder = Me.FeedStore.PathName
        Me.Settings.RSSFeedStoreFile = Me.FeedStore.FileName
        Me.Settings.SaveAll()
        Me.SaveFeedStore()
    End Sub

    Private Sub SaveAsHTML()
        ' The feed shown, as an HTML page the user names.
        If mCurrentFeed Is Nothing OrElse Not mCurrentFeed.IsLoaded Then Return
        ' Offers the feed's own local HTML file name as the default; nothing happens when no feed
        ' is shown or it has not been loaded.
        Using dialog As New SaveFileDialog With {.Filter = "HTML files (*.html)|*.html|All files (*.*)|*.*", .FileName = mCurrentFeed.GetLocalFileNameHTML()}
            If dialog.ShowDialog(Me) = DialogResult.OK Then mCurrentFeed.SaveHTML(dialog.FileName)
        End Using
    End Sub

    Private Sub mnuFileSaveXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveXML.Click, ExportListContextMenuItem.Click
        ' The feed shown, as an RSS 2.0 file the user names.
        If mCurrentFeed Is Nothing OrElse Not mCurrentFeed.IsLoaded Then Return
        Using dialog As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .FileName = mCurrentFeed.GetLocalFileNameRSS()}
            If dialog.ShowDialog(Me) = DialogResult.OK Then mCurrentFeed.SaveXML(dialog.FileName)
        End Using
    End Sub

    Private Sub PrintPreviewFeed()
        ' The item list, under the feed's name, as the list prints it.
        Me.lsvItems.Title = Me.TitleBar1.Text
        Me.lsvItems.PrintPreview()
    End Sub

    Private Sub PrintFeed()
        ' The same title rule as the preview, so a print matches its preview.
        Me.lsvItems.Title = Me.TitleBar1.Text
        Me.lsvItems.Print()
    End Sub

    Private Sub mnuFilePageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click
        Me.lsvItems.PageSetup()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, CopyToolStripButton.Click
        Me.CopySelected()
    End Sub

    Private Sub mnuEditSelectHTML_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditSelectAll.Click, SelectAllToolStripMenuItem.Click
        Me.SelectAllItems()
    End Sub

    Private Sub mnuEditInvertSelection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditInvertSelection.Click, InvertSelectionToolStripMenuItem.Click
        Me.InvertItemSelection()
    End Sub

    Private Sub mnuEditFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditFind.Click, FindListContextMenuItem.Click
        Me.ShowFindDialog()
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewHideStatusBar.Click
        ' Toggles the check mark first, then makes the status bar visible exactly when the item is
        ' checked.
        Me.mnuViewHideStatusBar.Checked = Not Me.mnuViewHideStatusBar.Checked
        Me.StatusStrip.Visible = Me.mnuViewHideStatusBar.Checked
    End Sub

    Private Sub mnuViewRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewRefresh.Click, RefreshToolStripButton.Click, TreeRefreshContextMenuItem.Click
        Me.ReloadSelectedFeed()
    End Sub

    ''' <summary>
    ''' Each call opens a new non-modal find window tied to the item list; earlier find windows stay
    ''' open.
    ''' </summary>
    Public Sub ShowFindDialog()
        ' The find window, over the items of the feed shown.
        Dim find As New frmSearchText("", "Find") With {.lsvItems = Me.lsvItems}
        find.Show(Me)
    End Sub

    Private Sub CloseFindDialog()

    End Sub

    Private Sub mnuSendLink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSendLink.Click
        ' The chosen item's link, else the feed's address, in a new e-mail message.
        Dim item As RSSItem = If(Me.lsvItems.SelectedItems.Count > 0, TryCast(Me.lsvItems.SelectedItems(0).Tag, RSSItem), Nothing)
        If item IsNot Nothing Then
            Me.SendLinkByEmail(item.Link, item.Subject)
        ElseIf mCurrentFeed IsNot Nothing Then
            Me.SendLinkByEmail(mCurrentFeed.URL, Me.TitleBar1.Text)
        End If
    End Sub

    Public Sub SendLinkByEmail(Optional ByVal url As String = "", Optional ByVal subject As String = "")
        ' The link goes into the message body and the title into the subject.
        MIROVAN.UtilityLibrary.Email.Send(Subject:=subject, MessageBody:=url)
    End Sub

    Private Sub mnuToolsFeedStore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolsFeedStore.Click, FeedStoreToolStripMenuItem.Click
        Me.ShowFeedStoreDialog()
    End Sub

    Private Sub ShowFeedStoreDialog()
        ' The store's folder and its properties; the feeds of the store as it is afterwards.
        Dim dialog As New frmFeedStore With {.Settings = Me.Settings, .FeedStore = Me.FeedStore}
        ' Shown modally, so the checks below run only after the user closes it.
        dialog.ShowDialog(Me)
        ' When the dialog has moved the store to a new, non-empty folder, that folder becomes
        ' LastFolder and the store is saved there, so the next start finds it. The tree is rebuilt
        ' in every case, because the dialog may have changed the feeds.
        If Me.FeedStore.PathName <> Me.Settings.General.LastFolder AndAlso Me.FeedStore.PathName <> "" Then
            Me.Settings.General.LastFolder = Me.FeedStore.PathName
            Me.Settings.SaveAll()
            Me.SaveFeedStore()
        End If
        Me.LoadFeedTree()
    End Sub

    Private Sub ShowOptionsDialog()
        AppUI.ShowSettingsAndOptions(Me)
    End Sub

    Private Sub ApplySettings()

    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpIndex_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpSearch_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpReadMe_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpTechSupport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpWebSite_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub mnuHelpLicenseInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpLicenseInfo.Click
        Dim license As New LicenseDialog.LicenseForm
        license.Show(Me)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub mnuFileNewFeedRSS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileNewFeedRSS.Click, WebFeedToolStripMenuItem.Click, NewToolStripButton.Click, TreeNewContextMenuItem.Click
        Me.EditWebFeed(Nothing, True)
    End Sub

    Private Sub mnuFileNewFolder_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' feed is ByRef, so a feed created here for isNew goes back to the caller. Returns False, and
    ''' adds nothing to the store, when the address is left empty, is not valid, or is already held;
    ''' for an invalid or duplicate address the old one is put back on the feed. On success the
    ''' store is saved, the tree rebuilt and the feed's node selected, which raises AfterSelect and
    ''' so shows (and loads) the feed.
    ''' </summary>
    Private Function EditWebFeed(Optional ByRef feed As FeedRSS = Nothing, Optional ByVal isNew As Boolean = False) As Boolean
        ' The feed's details in the web feed window; a new feed with an address joins the store.
        If isNew Then feed = New FeedRSS With {.GUID = Guid.NewGuid().ToString()}
        If feed Is Nothing Then Return False
        Dim oldURL As String = feed.URL
        Dim dialog As New frmFeedRSS With {.FeedItem = feed, .IsNew = isNew}
        dialog.LoadData()
        dialog.ShowDialog(Me)
        dialog.Dispose()
        ' An empty address ends here even for an existing feed; the other details the window
        ' changed stay on the feed object but are not saved.
        If feed.URL = "" Then Return False
        If feed.URL <> oldURL Then
            If Not feed.IsValidURL() Then
                MessageBox.Show(Me, "Not a feed address: " & feed.URL, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                feed.URL = oldURL
                Return False
            End If
            ' FeedExists compares addresses ignoring letter case, so an address that differs only
            ' in case from a stored feed is rejected.
            If Me.FeedExists(feed.URL) Then
                MessageBox.Show(Me, "The feed store already holds " & feed.URL, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                feed.URL = oldURL
                Return False
            End If
            ' Items fetched from the old address are dropped, so the next ShowFeed has to load the
            ' new address.
            feed.Clear()
        End If
        If isNew Then
            ' A new feed is attached to the store only after every check has passed, so a
            ' cancelled or rejected new feed leaves the store untouched.
            feed.Parent = Me.FeedStore
            Me.FeedStore.FeedItems.Add(feed)
        End If
        Me.SaveFeedStore()
        Me.LoadFeedTree()
        Dim node As TreeNode = Me.GetTreeNode(feed.GUID)
        If node IsNot Nothing Then Me.trvFeeds.SelectedNode = node
        Return True
    End Function

    Public Function UIEditWebFeed(ByRef feed As FeedRSS, Optional ByVal isNew As Boolean = False, Optional ByVal showProperties As Boolean = False) As Boolean
        Return True
    End Function

    Public Function UIEditFeedFolder(ByRef folder As FeedFolder, Optional ByVal isNew As Boolean = False, Optional ByVal showProperties As Boolean = False) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Every caller here passes no item, so the item comes from the first selected row, and the
    ''' status cell updated at the end belongs to that same row. Without a selected RSSItem row it
    ''' returns before touching the list.
    ''' </summary>
    Private Sub OpenFeedItem(Optional ByVal item As FeedItem = Nothing)
        ' The item (title, date, author, link and content) in the HTML viewer; it is read now.
        If item Is Nothing AndAlso Me.lsvItems.SelectedItems.Count > 0 Then item = TryCast(Me.lsvItems.SelectedItems(0).Tag, FeedItem)
        Dim rssItem As RSSItem = TryCast(item, RSSItem)
        If rssItem Is Nothing Then Return
        Dim table As New DataTable("Item")
        ' Column order matches the values given to Rows.Add below: Title, Date, Author, Link,
        ' Content.
        For Each column As String In {"Title", "Date", "Author", "Link", "Content"}
            table.Columns.Add(column)
        Next
        table.Rows.Add(rssItem.Subject, rssItem.PubDate, rssItem.Author, rssItem.Link, rssItem.Content)
        Dim data As New DataSet
        data.Tables.Add(table)
        ' Closes a viewer that is still open, so at most one item viewer is shown at a time.
        If mReportViewer IsNot Nothing AndAlso Not mReportViewer.IsDisposed Then mReportViewer.Close()
        mReportViewer = New MIROVAN.DataAssetDesigner.HTMLReportViewerDialog With {.DataSet = data, .Text = rssItem.Subject}
        mReportViewer.Show(Me)
        rssItem.Status = RSSItem.RSSItemStatuses.RSS_Item_Status_Read
        Me.lsvItems.SelectedItems(0).SubItems(3).Text = rssItem.GetStatusText()
    End Sub

    Public Function GetTreeNode(ByVal key As String) As TreeNode
        ' Searches every level of the tree and takes the first match; feed keys are GUIDs, so at
        ' most one node matches a feed, while key "" finds the root.
        Dim found As TreeNode() = Me.trvFeeds.Nodes.Find(key, True)
        GetTreeNode = If(found.Length > 0, found(0), Nothing)
    End Function

    Private Function GetSelectedKey() As String
        ' Returns Nothing when no node is selected and "" for the root; in VB both fail the "<>
        ' ''" test in ReloadSelectedFeed.
        If Me.trvFeeds.SelectedNode Is Nothing Then Return Nothing
        Return Me.trvFeeds.SelectedNode.Name
    End Function

    Private Sub EditSelected()
        If Me.trvFeeds.SelectedNode Is Nothing Then Return
        Dim feed As FeedRSS = TryCast(Me.trvFeeds.SelectedNode.Tag, FeedRSS)
        ' Only feed nodes are edited; the root node holds the FeedStore and is skipped.
        If feed IsNot Nothing Then Me.EditWebFeed(feed)
    End Sub

    Private Function EditFeedFolder(Optional ByRef folder As FeedFolder = Nothing, Optional ByVal isNew As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub mnuFileEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileEdit.Click, EditToolStripButton.Click, TreeEditContextMenuItem.Click
        Me.EditSelected()
    End Sub

    Private Sub mnuFileDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileDelete.Click, DeleteToolStripButton.Click, TreeDeleteContextMenuItem.Click
        Me.DeleteSelected()
    End Sub

    Private Sub mnuFileProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileProperties.Click, TreePropertiesContextMenuItem.Click, PropertiesToolStripButton.Click
        ' The chosen item (the list's Properties) or feed, in the property viewer.
        Dim item As Object = If(Me.trvFeeds.SelectedNode Is Nothing, Nothing, Me.trvFeeds.SelectedNode.Tag)
        If sender Is Me.PropertiesToolStripButton Then item = If(Me.lsvItems.SelectedItems.Count > 0, Me.lsvItems.SelectedItems(0).Tag, Nothing)
        If item Is Nothing Then Return
        Dim viewer As New frmXMLViewer(item, False) With {.Text = "Properties"}
        viewer.Show(Me)
    End Sub

    Private Sub mnuFileGetLatestReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileGetLatestReload.Click, ReloadToolStripMenuItem.Click
        Me.ReloadSelectedFeed()
    End Sub

    Private Sub DownloadFeeds(ByVal mode As Integer)
        ' Each feed of the store, loaded and merged with its local copy, until Stop is pressed.
        mDownloading = True
        mCancelled = False
        Dim count As Integer = 0
        ' ToList takes a snapshot, so DoEvents below can run other handlers without breaking the
        ' loop. Example: of five feeds, with two failing to load, the status reads "Downloaded: 3
        ' feeds"; after Stop it reads "Download stopped" with the count so far.
        For Each feed As FeedRSS In Me.FeedStore.FeedItems.OfType(Of FeedRSS)().ToList()
            If mCancelled Then Exit For
            Me.ToolStripStatusLabel2.Text = "Downloading " & feed.URL
            ' Lets the window handle clicks between feeds, which is how a Stop click can set
            ' mCancelled while this loop runs.
            Application.DoEvents()
            ' AndAlso skips Merge for a feed that did not load, and only feeds that both load and
            ' merge are counted.
            If feed.Load() AndAlso feed.Merge() Then count += 1
        Next
        mDownloading = False
        Me.ToolStripStatusLabel2.Text = If(mCancelled, "Download stopped", "Downloaded") & ": " & count & " feeds"
        ' Redraws the list for the feed shown; with no current feed it is emptied.
        Me.ShowFeedItems(mCurrentFeed)
    End Sub

    Private Sub mnuFileGetLatestClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileGetLatestClear.Click, ClearToolStripMenuItem.Click
        Me.ClearSelectedFeed()
    End Sub

    Private Sub mnuFileGetLatestRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileGetLatestRefresh.Click, RefreshToolStripMenuItem.Click, RefreshListContextMenuItem.Click
        Me.ReloadSelectedFeed()
    End Sub

    Private Sub mnuFileGetLatestMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileGetLatestMerge.Click, MergeToolStripMenuItem.Click
        Me.MergeSelectedFeed()
    End Sub

    Private Sub mnuFileExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExport.Click, ExportToolStripButton.Click, TreeExportContextMenuItem.Click
        Me.ExportSelected()
    End Sub

    Private Sub mnuFileImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileImport.Click, ImportToolStripButton.Click, TreeImportContextMenuItem.Click
        Me.ImportFeeds()
    End Sub

    Private Sub mnuEditMove_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MarkReadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MarkReadToolStripMenuItem.Click
        Me.MarkSelectedItems(RSSItem.RSSItemStatuses.RSS_Item_Status_Read)
    End Sub

    Private Sub MarkUnreadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MarkUnreadToolStripMenuItem.Click
        Me.MarkSelectedItems(RSSItem.RSSItemStatuses.RSS_Item_Status_New)
    End Sub

    Private Sub MarkDeletedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MarkDeletedToolStripMenuItem.Click
        Me.MarkSelectedItems(RSSItem.RSSItemStatuses.RSS_Item_Status_Deleted)
    End Sub

    ''' <summary>
    ''' The chosen items of the list take the status (for as long as the window keeps the feed's
    ''' items); the list shows it.
    ''' </summary>
    Private Sub MarkSelectedItems(ByVal status As RSSItem.RSSItemStatuses)
        ' Rows whose Tag is not an RSSItem are skipped; the Status column (index 3, see
        ' InitializeView) is refreshed from the item's new status.
        For Each listItem As ListViewItem In Me.lsvItems.SelectedItems
            Dim item As RSSItem = TryCast(listItem.Tag, RSSItem)
            If item Is Nothing Then Continue For
            item.Status = status
            listItem.SubItems(3).Text = item.GetStatusText()
        Next
    End Sub

    Private Sub ShowDataXMLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowDataXMLToolStripMenuItem.Click
        ' The chosen items as RSS item elements, in the XML explorer.
        Dim items = Me.lsvItems.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) TryCast(i.Tag, RSSItem)).Where(Function(i) i IsNot Nothing)
        If Not items.Any() Then Return
        Dim explorer As New XMLExplorerForm
        ' Each item's XML is concatenated under one <items> root, so two items become "<items>" +
        ' first + second + "</items>", which is a single XML document.
        explorer.DataXML = "<items>" & String.Concat(items.Select(Function(i) i.GetXML())) & "</items>"
        explorer.Show(Me)
    End Sub

    Private Sub TreeCopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CopySelected()
        ' The chosen items' titles and links, an item a line.
        Dim lines = Me.lsvItems.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) TryCast(i.Tag, RSSItem)).Where(Function(i) i IsNot Nothing).Select(Function(i) i.Subject & vbTab & i.Link)
        ' With no usable row the clipboard is left as it was.
        If lines.Any() Then Clipboard.SetText(String.Join(Environment.NewLine, lines))
    End Sub

    Private Sub SelectListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectListContextMenuItem.Click
        Me.OpenSelectedItem()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub InvertSelectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExportListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SelectAllItems()
        For Each item As ListViewItem In Me.lsvItems.Items
            item.Selected = True
        Next
    End Sub

    Private Sub InvertItemSelection()
        For Each item As ListViewItem In Me.lsvItems.Items
            ' Each row flips on its own, so selected rows become unselected and the rest become
            ' selected.
            item.Selected = Not item.Selected
        Next
    End Sub

    Private Sub ExportItemList()

    End Sub

    Private Sub FindListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeFindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TreeFindToolStripMenuItem.Click
        ' The find window, over the feed tree.
        Dim find As New frmSearchText("", "Find") With {.SearchControl = Me.trvFeeds}
        find.Show(Me)
    End Sub

    Private Sub TreeRefreshContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshSelectedNode()

    End Sub

    Private Sub TreeNewContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeEditContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeDeleteContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreePropertiesContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FeedLatestContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ListContextMenuItem12_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub DeleteSelected()
        ' The feed chosen in the tree, and its local copy, once the user agrees.
        If Me.trvFeeds.SelectedNode Is Nothing Then Return
        Dim feed As FeedRSS = TryCast(Me.trvFeeds.SelectedNode.Tag, FeedRSS)
        If feed Is Nothing Then Return
        If MessageBox.Show(Me, "Delete the feed " & Me.trvFeeds.SelectedNode.Text & "?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        ' The feed leaves the store and its local copy is deleted before the store is saved; the
        ' rebuilt tree then has no current feed.
        Me.FeedStore.FeedItems.Remove(feed)
        feed.DeleteLocal()
        Me.SaveFeedStore()
        Me.LoadFeedTree()
    End Sub

    Private Sub WebFeedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ReloadSelectedFeed()
        Dim key As String = Me.GetSelectedKey()
        ' Runs only for a selected feed node: Nothing and the root's "" both compare equal to ""
        ' in VB, so neither reloads.
        If key <> "" Then Me.ShowFeed(key, True)
    End Sub

    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ClearSelectedFeed()
        ' The items of the feed shown leave it (its local copy stays) until it is loaded again.
        If mCurrentFeed Is Nothing Then Return
        mCurrentFeed.Clear()
        Me.ShowFeedItems(mCurrentFeed)
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MergeSelectedFeed()
        ' The feed's items with those of its local copy, kept as the new local copy.
        If mCurrentFeed Is Nothing Then Return
        ' The result of Load is not checked; Merge then decides whether the list is redrawn, and
        ' on a False merge the list keeps its old rows.
        If Not mCurrentFeed.IsLoaded Then mCurrentFeed.Load()
        If mCurrentFeed.Merge() Then Me.ShowFeedItems(mCurrentFeed)
    End Sub

    Private Sub MoveSelected()

    End Sub

    Private Sub MergeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeMoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeExportContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeImportContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub PropertiesToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExportSelected()
        ' The feed chosen in the tree (every feed, at the store's node) as a feed store file the
        ' user names, which Import reads.
        If Me.trvFeeds.SelectedNode Is Nothing Then Return
        ' A separate store holding only the exported feeds; cancelling the dialog returns before
        ' any feed is added.
        Dim export As New FeedStore
        ' Suggests the node's label plus ".xml" as the file name, for example "Feeds.xml" for the
        ' root.
        Using dialog As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", .FileName = Me.trvFeeds.SelectedNode.Text & ".xml"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            export.PathName = IO.Path.GetDirectoryName(dialog.FileName)
            export.FileName = IO.Path.GetFileName(dialog.FileName)
        End Using
        Dim feed As FeedRSS = TryCast(Me.trvFeeds.SelectedNode.Tag, FeedRSS)
        ' At the root (tag not a FeedRSS) every feed of the store goes in; at a feed node only
        ' that one feed.
        For Each item As FeedRSS In If(feed Is Nothing, Me.FeedStore.FeedItems.OfType(Of FeedRSS)(), {feed})
            export.FeedItems.Add(item)
        Next
        export.Save()
        Me.ToolStripStatusLabel2.Text = "Exported " & export.FeedItems.Count & " feeds to " & export.GetPathName()
    End Sub

    Private Sub ImportFeeds()
        ' The feeds of a feed store file the user picks join the store, but for those it holds; a
        ' file that is no XML is named in a message.
        Dim import As New FeedStore
        Using dialog As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            import.PathName = IO.Path.GetDirectoryName(dialog.FileName)
            import.FileName = IO.Path.GetFileName(dialog.FileName)
        End Using
        Try
            import.Load()
        Catch ex As System.Xml.XmlException
            MessageBox.Show(Me, "Not a feed store: " & import.GetPathName() & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try
        Dim count As Integer = 0
        ' ToList takes a snapshot of the imported list before its feeds are moved to this store.
        ' Example: a file with four feeds, one of them already held, gives "Imported 3 feeds".
        For Each feed As FeedRSS In import.FeedItems.OfType(Of FeedRSS)().ToList()
            If Me.FeedExists(feed.URL) Then Continue For
            feed.Parent = Me.FeedStore
            Me.FeedStore.FeedItems.Add(feed)
            count += 1
        Next
        Me.SaveFeedStore()
        Me.LoadFeedTree()
        Me.ToolStripStatusLabel2.Text = "Imported " & count & " feeds from " & import.GetPathName()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub EditToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub StopDownload()
        ' Only raises the flag; DownloadFeeds stops before its next feed.
        mCancelled = True
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExitToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OptionsToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OpenSelectedItem()
        ' Opens the first selected row's item; see OpenFeedItem.
        Me.OpenFeedItem()
    End Sub

    Private Sub OpenUrl(ByVal url As String, Optional ByVal title As String = "")

    End Sub

    Private Sub OpenSelectedToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenSelectedToolStripButton.Click
        Me.OpenSelectedItem()
    End Sub

    Private Sub LoadWebBrowser()

    End Sub

    Private Sub ShowHTMLReport()

    End Sub

    Private Sub RefreshHTMLReport()

    End Sub

    Private Sub btnRefreshHTMLReport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OpenHTMLReport()

    End Sub

    Private Sub btnOpenHTMLReport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExportToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ImportToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub lsvItems_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

    End Sub

    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SetListColumns()

    End Sub

    Private Sub SaveListColumns()

    End Sub

    Private Sub LoadFolderItems(ByVal folder As FeedFolder)

    End Sub

    ''' <summary>
    ''' Linear scan of the store's FeedRSS entries, comparing addresses with OrdinalIgnoreCase, so
    ''' "Feed" and "feed" count as the same address; an empty store gives False.
    ''' </summary>
    Private Function FeedExists(ByVal url As String) As Boolean
        For Each feed As FeedRSS In Me.FeedStore.FeedItems.OfType(Of FeedRSS)()
            If String.Equals(feed.URL, url, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Private Sub lsvItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub lsvItems_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Attached in frmFeedMain_Load to the inner ListView, so double-clicking a row opens its
        ' item the same way as the Open button.
        Me.OpenSelectedItem()
    End Sub

    Private Sub tmrAutoSave_Tick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub AutoSave()

    End Sub

    Private Sub FeedStoreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolsOptions.Click, OptionsToolStripButton.Click
        ' The settings window is shown by AppUI; this window does not read the settings again
        ' afterwards.
        Me.ShowOptionsDialog()
    End Sub

    Private Sub DownloadToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DownloadToolStripButton.Click
        ' Downloads every feed in the store; while it runs, the Stop button below ends it after
        ' the feed in progress.
        Me.DownloadFeeds(0)
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        Me.StopDownload()
    End Sub

    Private Sub MoveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FindToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub UpdateTitleBar()
        ' Example: a feed named "News" gives "News", a feed with no name gives GetName(), and no
        ' current feed gives "RSS Feeds"; print and preview take this text as their title.
        Me.TitleBar1.Text = If(mCurrentFeed Is Nothing, "RSS Feeds", If(mCurrentFeed.Name <> "", mCurrentFeed.Name, mCurrentFeed.GetName()))
    End Sub

    Private Sub TreeContextMenu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)

    End Sub

    Private Sub ViewTitleBar_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TitleBar1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToggleView()

    End Sub

    Private Sub pnlFeedView_Resize(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub AppEvents_FeedStoreChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub AppEvents_SettingsChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub trvFeeds_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)

    End Sub

End Class
