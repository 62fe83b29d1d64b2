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
        End Set
    End Property

#End Region

#Region "Public Sub routines"

    Public Sub RefreshScreen()
    End Sub

    Public Function GetTreeNode(ByVal Key As String) As TreeNode
        Return Nothing
    End Function

    Public Sub NewItem(Optional ByVal Fragment As ReportFragment = Nothing, Optional ByVal Silent As Boolean = False)
    End Sub

    Public Sub NewFolder(Optional ByVal Folder As ReportFragmentFolder = Nothing, Optional ByVal Silent As Boolean = False)
    End Sub

    Public Sub EditFolder()
    End Sub

    Public Sub LoadFolders()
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
    Private Sub trvFolders_MouseUp(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvFolders.NodeMouseClick
    End Sub

#Region "Click Events"

    Private Sub mnuFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileDelete.Click
    End Sub

#End Region

#Region "Loading Storage Data"

    Public Sub LoadData()
    End Sub
#End Region

    ''' <summary>
    ''' This handles lsvItems.Click, not ItemActivate, so it runs on every single click anywhere in
    ''' the list.
    ''' </summary>
    Private Sub lsvItem_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvItems.Click
        sender.Clicked()
    End Sub

    Private Sub mnuFileSave_Click(sender As System.Object, e As System.EventArgs) Handles mnuFileSave.Click

    End Sub

    Private Sub ReportFragmentLibraryForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

#Region "List Events"

    Private Sub lsvItems_ItemSelectionChanged(ByVal ID As Integer) Handles lsvItems.SelectedIndexChanged
    End Sub

#End Region

#Region "Form Load "

    Private Sub RefreshTree(Optional ByVal TreeNode As TreeNode = Nothing)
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

    Private Sub mnuFileNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewFolder.Click

    End Sub

#End Region

#Region "Find Store Items"

    Private Sub lsvFindLib_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtFindLib_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

#End Region

    Private Sub btnRefreshList_Click(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
End Namespace
