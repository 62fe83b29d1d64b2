' A user control that shows folders in a tree view. LoadData reads the fragment folders from a
' store file and rebuilds the tree: a root node tagged "0", with each folder placed under its
' parent's node, found by GUID key. Whenever the selection changes, whether after a rebuild or by
' the user, the selected node's text, key, tag, index and level are copied into properties before
' Selected is raised. Expand and collapse in the tree are passed on as events that carry the node.
Imports VB = Microsoft.VisualBasic
Imports System

Namespace DataReportDesigner
Public Class ReportFolderList
#Region "Windows Framework Code"
    Inherits System.Windows.Forms.UserControl
    Const DefaultScaleHeight As Short = 200
    Dim m_IsValidated As Boolean, m_IsModified As Boolean, m_IsEditing As Boolean
    Dim m_IsScrollable As Boolean
    Dim m_TopNode As Integer, m_BottomNode As Integer, m_PreviewGUID As String
    Dim m_ShowAllDocs As Boolean, m_IsCutOrPaste As Boolean, m_ShowDocInfo As Boolean
    Dim m_IsEditable As Boolean, m_IsRoot As Boolean, m_IsFileSystem As Boolean
    Dim m_NodeCount As Integer
    ''' <summary>
    ''' Expand and Collapse are raised from BeforeExpand and BeforeCollapse, so handlers run before
    ''' the tree changes. Selected is raised after a new node is selected.
    ''' </summary>
    Public Event Expand(ByVal TreeNode As MIROVAN.DataReportDesigner.ReportFolderList.NodeClickEventArgs)
    Public Event Collapse(ByVal TreeNode As MIROVAN.DataReportDesigner.ReportFolderList.NodeClickEventArgs)
    Public Event Selected(ByVal TreeNode As MIROVAN.DataReportDesigner.ReportFolderList.NodeClickEventArgs)
    Public Event NodeClick(ByVal TreeNode As MIROVAN.DataReportDesigner.ReportFolderList.NodeClickEventArgs)
    Public Event NodeClicked(ByVal Node As System.Windows.Forms.TreeNode)
    Public Event NodeDblClicked()
    Public Event ExpandedHeightChange(ByVal NewHeight As Short, ByVal Saveheight As Boolean)

    ''' <summary>
    ''' Only the Fragment type reads a store in LoadFolderTree. Any other value leaves the tree with
    ''' just its root.
    ''' </summary>
    Private m_FolderType As ReportFolderForm.FolderTypes
    Private m_ItemName As String
    Private m_RootText As String
    Private m_TopItem As Integer
    Private m_BottomItem As Integer
    ''' <summary>
    ''' When set, its ConnectionString is used as the path of the fragment store file.
    ''' </summary>
    Private m_Source As DataEngine.Core.DataSource

#End Region

    Public Property FolderType() As ReportFolderForm.FolderTypes
        Set(ByVal value As ReportFolderForm.FolderTypes)
            m_FolderType = value
        End Set
        Get
            Return m_FolderType
        End Get
    End Property
    Public Property RootText() As String
        Get
            Return m_RootText
        End Get
        Set(ByVal value As String)
            m_RootText = value
        End Set
    End Property
    ''' <summary>
    ''' Set by UpdateSelectedText to the selected node's Name, which holds the folder GUID it was
    ''' added with.
    ''' </summary>
    Public Property SelectedGUID As String

    Public Property SelectedIndex As Integer

    Public Property SelectedLevel As Integer

    Public Property DataSource As DataEngine.Core.DataSource
        Get
            Return m_Source
        End Get
        Set(ByVal value As DataEngine.Core.DataSource)
            m_Source = value
        End Set
    End Property

    Public Sub New()

        InitializeComponent()
    End Sub
    Public ReadOnly Property FolderSelected As Boolean
        Get
            Return True
        End Get
    End Property
    Public Property RootName As String
    Public Property IsExandable As Boolean
    Public Property Expanded As Boolean
    Public Property ExpandedHeight As Integer
    Public Property ExpandFolders As Boolean
    ''' <summary>
    ''' Whether the list offers to make a new folder.
    ''' </summary>
    Public Property AllowNew As Boolean
    ''' <summary>
    ''' Becomes True on the first non-empty selection and is never reset, even after a reload.
    ''' </summary>
    Public ReadOnly Property IsSelected As Boolean

    ''' <summary>
    ''' Nothing until a node is selected, or when the tree clears its selection.
    ''' </summary>
    Public ReadOnly Property SelectedNode As TreeNode

    Private Sub RegisterControls()

    End Sub

    Public Function SelectNode(ByVal nodeKey As String) As Object

    End Function
    Public Function SelectNode(ByVal nodeIndex As Integer) As Object


    End Function

    ''' <summary>
    ''' Rebuilds the whole tree, so any earlier expansion and selection are replaced and the root
    ''' ends up selected.
    ''' </summary>
    Public Sub LoadData()
        LoadFolderTree()
    End Sub
    Public ReadOnly Property SelectedImageKey As String
    Public ReadOnly Property SelectedText As String

    Private Sub SetColumns()

    End Sub

    ''' <summary>
    ''' Lists the folders of the folder type: the fragment folders of the fragment store (the data
    ''' source's file, or the default store); the other folder types have no store here.
    ''' </summary>
    Private Sub LoadFolderTree()
        ' Stays empty for non-fragment folder types, so UpdateFolderTree then adds only the root.
        Dim folders As New ReportFragmentFolders()
        If Me.FolderType = ReportFolderForm.FolderTypes.Fragment Then
            Dim storeFolders As New List(Of ReportFragmentFolder)
            ' With no data source, the default store is read. Otherwise the connection string is
            ' taken as the file path.
            Dim storeFile As String = If(Me.DataSource Is Nothing, ReportFragmentLibraryForm.DefaultStoreFile, Me.DataSource.ConnectionString)
            ' The fragments list is thrown away; only the folders are used here.
            ReportFragmentLibraryForm.ReadStore(storeFile, storeFolders, New List(Of ReportFragment))
            For Each folder As ReportFragmentFolder In storeFolders
                folders.Add(folder)
            Next
        End If
        UpdateFolderTree(folders)
    End Sub

    ''' <summary>
    ''' The root node, and under it each folder under its parent, keyed by GUID.
    ''' </summary>
    Private Sub UpdateFolderTree(ByVal folders As ReportFolders)
        FolderTree.Nodes.Clear()
        ' The root's Tag "0" gives it a SelectedID of 0.
        FolderTree.Nodes.Add("", If(String.IsNullOrEmpty(Me.RootText), "Folders", Me.RootText)).Tag = "0"
        ' Parents may be listed after their children, so the list is walked repeatedly until a
        ' pass adds nothing. For example, with [B (parent A), A], the first pass skips B and adds
        ' A, the second adds B, and the third adds nothing, which ends the loop.
        Dim added As Boolean = True
        Do While added
            added = False
            For Each folder As ReportFolder In folders
                ' A GUID already in the tree is skipped, so duplicates appear once. A folder whose
                ' parent never appears is left out. Each pass that adds grows the tree, so the
                ' loop always ends.
                If FolderTree.Nodes.Find(folder.GUID, True).Length = 0 AndAlso FolderTree.Nodes.Find(If(folder.ParentGUID, ""), True).Length > 0 Then
                    ' The folder ID is kept as the node's Tag string, and the description becomes
                    ' its tooltip.
                    AddTreeNode(CStr(folder.ID), folder.FolderName, folder.GUID, folder.Description, If(folder.ParentGUID, ""))
                    added = True
                End If
            Next
        Loop
        FolderTree.ExpandAll()
        ' The selection properties are filled directly as well, so they describe the root after
        ' every load.
        FolderTree.SelectedNode = FolderTree.Nodes(0)
        UpdateSelectedText()
    End Sub


    Public ReadOnly Property SelectedID As Integer

    Public ReadOnly Property SelectedKey As String

    Public ReadOnly Property SelectedToolTip As String

    ''' <summary>
    ''' Adds a folder's node under the node keyed node (the root for "").
    ''' </summary>
    Public Function AddTreeNode(ByVal id As String, ByVal nodeText As String, ByVal key As String, Optional toolTip As String = "", Optional node As String = "") As TreeNode
        ' Find searches every level. If no node has that key, the new node goes at the top level,
        ' beside the root.
        Dim parent As TreeNode = FolderTree.Nodes.Find(node, True).FirstOrDefault()
        Dim added As TreeNode = If(parent Is Nothing, FolderTree.Nodes, parent.Nodes).Add(key, nodeText)
        added.ToolTipText = toolTip
        ' UpdateSelectedText reads this back with Val to give SelectedID.
        added.Tag = id
        Return added
    End Function

    Public Sub RemoveNode()


    End Sub

    Private Sub FolderTree_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Takes the selected node's text, GUID (its key), ID (its tag), index and level.
    ''' </summary>
    Private Sub UpdateSelectedText()
        ' Called from AfterSelect and after each rebuild. It keeps every Selected… property in
        ' step with the tree.
        Dim node As TreeNode = FolderTree.SelectedNode
        _SelectedNode = node
        ' Only SelectedNode is cleared here. The other values keep the last real selection.
        If node Is Nothing Then Exit Sub
        _SelectedText = node.Text
        _SelectedKey = node.Name
        _SelectedToolTip = node.ToolTipText
        ' Val reads a leading number, so a tag of "12" gives 12 and a non-numeric tag gives 0.
        _SelectedID = CInt(Val(node.Tag))
        _IsSelected = True
        Me.SelectedGUID = node.Name
        ' Index is the position among siblings, and Level is 0 for the root and top-level nodes.
        Me.SelectedIndex = node.Index
        Me.SelectedLevel = node.Level
    End Sub

    Private Sub FolderTree_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub FolderTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterSelect
        UpdateSelectedText()
        ' Raised after the properties are updated, so handlers can read SelectedGUID and the
        ' others.
        RaiseEvent Selected(New NodeClickEventArgs(e.Node))
    End Sub

    Private Sub FolderTree_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)

    End Sub

    Private Sub FolderTree_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)


    End Sub

    Private Sub FolderTree_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)


    End Sub

    Private Sub FolderTree_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub FolderTree_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub FolderTree_NodeMouseClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)


    End Sub

    Private Sub ExpandList(Optional node As TreeNode = Nothing)


    End Sub

    Private Sub CollapseList()

    End Sub

    Private Sub ReportList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub ReportList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub ExpandEditControl_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpand.MouseUp

    End Sub

    Private Sub ShowList()

    End Sub

    Private Sub HideList()

    End Sub

    Private Sub ReportList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub FolderTree_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles FolderTree.BeforeExpand
        ' The event args do not expose Cancel, so handlers cannot stop the expand.
        RaiseEvent Expand(New NodeClickEventArgs(e.Node))
    End Sub

    Private Sub FolderTree_BeforeCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles FolderTree.BeforeCollapse
        RaiseEvent Collapse(New NodeClickEventArgs(e.Node))
    End Sub

    <System.Runtime.InteropServices.ProgId("NodeClickEventArgs_NET.NodeClickEventArgs")> _
    Public NotInheritable Class NodeClickEventArgs
        Inherits System.EventArgs
        ''' <summary>
        ''' The node the tree event was about, exposed as a public field.
        ''' </summary>
        Public Node As System.Windows.Forms.TreeNode

        ''' <summary>
        ''' The argument is only read, so passing it ByRef has no effect on the caller's variable.
        ''' </summary>
        Public Sub New(ByRef treeNode As System.Windows.Forms.TreeNode)
            Node = treeNode
        End Sub
    End Class

End Class

End Namespace
