Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports MIROVAN.RSSFeedEngine

Partial Public Class frmFeedMain

#Region "Api "

    ''' <summary>
    ''' Fields are marshalled in declared order, so their order and types fix what native code
    ''' reads and writes. Under OLE rules cwBuf is the buffer size in characters, cwActual is
    ''' how many were written, and rgwz is the first character of that buffer.
    ''' </summary>
    Public Structure OLECMDTEXT
        Public cmdtextf As UInteger
        Public cwActual As UInteger
        Public cwBuf As UInteger
        Public rgwz As Char
    End Structure

    ''' <summary>
    ''' One entry per command being queried. QueryStatus fills cmdf for the command named by
    ''' cmdID, so field order must stay as declared.
    ''' </summary>
    Public Structure OLECMD
        Public cmdID As Long
        Public cmdf As ULong
    End Structure

    ''' <summary>
    ''' With ComImport and an IUnknown-only interface type, calls go straight through the native
    ''' vtable. QueryStatus and Exec must therefore keep this order and these signatures.
    ''' Reordering or inserting a member would call the wrong native slot. The Guid is the
    ''' interface's published IID. If it changes, the cast from the COM object fails with
    ''' InvalidCastException.
    ''' </summary>
    <ComImport(), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("b722bccb-4e68-101b-a2bc-00aa00404770")> _
    Public Interface IOleCommandTarget
        ''' <summary>
        ''' SizeParamIndex counts parameters from zero, so 1 names cCmds and the marshaller
        ''' takes the element count from it. For example, cCmds = 3 means three OLECMD entries.
        ''' pCmdText is ByRef so the native side can write status text back.
        ''' </summary>
        Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInteger, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal prgCmds As OLECMD, ByRef pCmdText As OLECMDTEXT)
        ''' <summary>
        ''' Object parameters marshal as VARIANT. Because pvaIn and pvaOut are ByRef, Exec can
        ''' hand a result back to the caller through pvaOut.
        ''' </summary>
        Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdID As Long, ByVal nCmdExecOpt As Long, ByRef pvaIn As Object, ByRef pvaOut As Object)
    End Interface

#End Region

#Region "Globals"

    Private mCommandGroup As Guid
    Private mLoading As Boolean
    Private mChanged As Boolean
    Private mCancelled As Boolean
    Private mDragging As Boolean
    Private mDownloading As Boolean
    Private mSortColumn As Short
    Private mSortOrder As Short
    Private mAutoRefresh As Boolean
    Private mCurrentKey As String
    Private mListFont As Font
    Private mCurrentFeed As FeedRSS
    Private mReportViewer As MIROVAN.DataAssetDesigner.HTMLReportViewerDialog

    ''' <summary>
    ''' WithEvents means assigning a different object moves any Handles-bound handlers to that
    ''' object. Assigning Nothing detaches them, so events from a replaced instance no longer
    ''' reach this form.
    ''' </summary>
    Public WithEvents AppEvents As AppEvents

    ''' <summary>
    ''' Auto-implemented property with no initial value, so it stays Nothing until a caller
    ''' assigns it.
    ''' </summary>
    Public Property Settings As MIROVAN.IndigoDQM.Configuration.Settings
    ''' <summary>
    ''' Same WithEvents rule as AppEvents. Replacing the store rebinds Handles-bound handlers to
    ''' the new store, and the old store's events are no longer received.
    ''' </summary>
    Public WithEvents FeedStore As FeedStore

#End Region

    Private Sub frmFeedMain_Load(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub frmFeedMain_Shown(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub frmFeedMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

    End Sub

    Private Sub frmFeedMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Sub frmFeedMain_Resize(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub InitializeView()

    End Sub

    Private Sub trvFeeds_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)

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

    Private Sub ClearFeedTree()

    End Sub

    Public Sub LoadFeedStore()

    End Sub

    Private Sub LoadFeedTree()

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

    Private Function AddTreeNode(ByVal parentNode As TreeNode, ByVal text As String, ByVal key As String, ByVal tag As Object, Optional ByVal options As Object = Nothing) As TreeNode
        Return Nothing
    End Function

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShowSelectedNode(Optional ByVal node As TreeNode = Nothing)
        ' Activate brings this form to the front and gives it input focus.
        Me.Activate()
    End Sub

    Private Sub RefreshItemList()

    End Sub

    Private Sub ShowFeed(ByVal key As String, Optional ByVal reload As Boolean = False)

    End Sub

    Private Sub ShowFeedItem(ByVal key As String)

    End Sub

    Private Sub ShowFeedItems(ByVal feed As FeedRSS)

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

    End Sub

    Private Sub UpdateMenus()

    End Sub

    Private Sub UpdateToolbar()

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileSaveHTML_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFilePrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SaveFeedStore()

    End Sub

    Private Sub SaveFeedStoreAs()

    End Sub

    Private Sub SaveAsHTML()

    End Sub

    Private Sub PrintPreviewFeed()

    End Sub

    Private Sub PrintFeed()

    End Sub

    Private Sub mnuFilePageSetup_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditSelectHTML_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditInvertSelection_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditFind_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuViewRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub ShowFindDialog()

    End Sub

    Private Sub CloseFindDialog()

    End Sub

    Private Sub mnuSendLink_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub SendLinkByEmail(Optional ByVal url As String = "", Optional ByVal subject As String = "")

    End Sub

    Private Sub mnuToolsFeedStore_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShowFeedStoreDialog()

    End Sub

    Private Sub ShowOptionsDialog()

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

    Private Sub mnuHelpHardwareID_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpLicenseInfo_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileNewFeedRSS_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileNewFolder_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' feed is ByRef, so an assignment to it inside replaces the caller's variable, for example
    ''' with a newly created feed. When the argument is omitted, that replacement reaches no
    ''' caller variable.
    ''' </summary>
    Private Function EditWebFeed(Optional ByRef feed As FeedRSS = Nothing, Optional ByVal isNew As Boolean = False) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' feed is ByRef, so a feed object assigned inside replaces the caller's reference. isNew
    ''' and showProperties default to False when omitted.
    ''' </summary>
    Public Function UIEditWebFeed(ByRef feed As FeedRSS, Optional ByVal isNew As Boolean = False, Optional ByVal showProperties As Boolean = False) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' folder is ByRef, so a folder object assigned inside replaces the caller's reference.
    ''' isNew and showProperties default to False when omitted.
    ''' </summary>
    Public Function UIEditFeedFolder(ByRef folder As FeedFolder, Optional ByVal isNew As Boolean = False, Optional ByVal showProperties As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub OpenFeedItem(Optional ByVal item As FeedItem = Nothing)

    End Sub

    Public Function GetTreeNode(ByVal key As String) As TreeNode

        GetTreeNode = Nothing

    End Function

    Private Function GetSelectedKey() As String
        Return Nothing
    End Function

    Private Sub EditSelected()

    End Sub

    ''' <summary>
    ''' folder is Optional ByRef. A folder assigned inside reaches the caller only when an
    ''' argument was actually passed.
    ''' </summary>
    Private Function EditFeedFolder(Optional ByRef folder As FeedFolder = Nothing, Optional ByVal isNew As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub mnuFileEdit_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileDelete_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileProperties_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileGetLatestReload_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub DownloadFeeds(ByVal mode As Integer)

    End Sub

    Private Sub mnuFileGetLatestClear_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileGetLatestRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileGetLatestMerge_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileExport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuFileImport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuEditMove_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MarkReadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MarkUnreadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MarkDeletedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShowDataXMLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeCopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CopySelected()

    End Sub

    Private Sub SelectListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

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

    End Sub

    Private Sub InvertItemSelection()

    End Sub

    Private Sub ExportItemList()

    End Sub

    Private Sub FindListContextMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TreeFindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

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

    End Sub

    Private Sub WebFeedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ReloadSelectedFeed()

    End Sub

    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ClearSelectedFeed()

    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MergeSelectedFeed()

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

    End Sub

    Private Sub ImportFeeds()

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

    End Sub

    Private Sub OpenUrl(ByVal url As String, Optional ByVal title As String = "")

    End Sub

    Private Sub OpenSelectedToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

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

    Private Function FeedExists(ByVal url As String) As Boolean
        Return True
    End Function

    Private Sub lsvItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub lsvItems_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub tmrAutoSave_Tick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub AutoSave()

    End Sub

    Private Sub FeedStoreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub DownloadToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MoveToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub FindToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub UpdateTitleBar()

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
