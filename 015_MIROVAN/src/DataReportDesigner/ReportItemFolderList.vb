' Shows the report folders of one folder type as a flat list of root nodes in a tree view hosted
' by a user control. A caller sets FolderType, and Reporting if wanted, then calls LoadData, which
' clears the tree, rebuilds it from the chosen folder collection and selects the first node. Each
' node keeps the folder GUID as its key and the folder's position in the source collection as its
' tag. The Selected properties read these back from the tree's current selection and fall back to
' an empty string, -1 or 0 when nothing is selected.
Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
Public Class ReportItemFolderList
    Inherits System.Windows.Forms.UserControl

    Private Const cEX As Short = 200

    Private mvarOnGotFocus As Boolean
    Private mvarOnLostFocus As Boolean
    Private mvarOnChange As Boolean
    Private mvarOnValidate As Boolean
    Private mvarTabIndex As Integer

    Private mvarMaxLength As Integer
    Private _RootName As String
    Private mvarShowRootPath As Boolean
    Private mvarTabStop As Boolean
    Private mvarIsExpandable As Boolean
    Private mvarExpanded As Boolean
    Private mvarExpandFolders As Boolean
    Private mvarFolderSelected As Boolean
    Private mvarExpandedHeight As Integer

    ''' <summary>
    ''' Expand and Collapse pass their state and message ByRef, so a handler can change both and the
    ''' raising code sees the new values.
    ''' </summary>
    Public Event Expand(ByRef NodeState As Boolean, ByRef msg As String)
    Public Event Collapse(ByRef NodeState As Boolean, ByRef msg As String)
    Public Event [Selected]()
    Public Event NodeClick(ByVal NodeClickEventArgs As Object)
    Public Event NodeClicked(ByVal Node As System.Windows.Forms.TreeNode)
    Public Event NodeDblClicked(ByVal Node As System.Windows.Forms.TreeNode)
    Public Event ExpandedHeightChange(ByVal HeightDiff As Integer, ByVal Expanded As Boolean)

    Private _FolderType As ReportItemFolder.FolderTypes
    Private _RootText As String
    Private _SelectedGUID As String
    Private _SelectedIndex As Integer
    Private _SelectedLevel As Integer
    Private _Reporting As Reporting

    ''' <summary>
    ''' FillTreeView keeps only folders whose FolderType equals this value. Changing it does not
    ''' rebuild the tree until LoadData runs again.
    ''' </summary>
    Public Overloads Property FolderType() As ReportItemFolder.FolderTypes

        Get
            Return _FolderType
        End Get
        Set(ByVal Value As ReportItemFolder.FolderTypes)
            _FolderType = Value
        End Set

    End Property

    Public Overloads Property RootText() As String
        Get
            Return _RootText
        End Get
        Set(ByVal Value As String)
            _RootText = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the selected node's Name. FillTreeView fills Name from the folder GUID through
    ''' AddTreeNode's key argument, so this is the selected folder's GUID.
    ''' </summary>
    Public Overloads Property SelectedGUID() As String '

        Get
            If SelectedNode Is Nothing Then Return ""
            Return SelectedNode.Name
        End Get
        Set(ByVal Value As String)

        End Set

    End Property

    ''' <summary>
    ''' This is the node's position among the tree's nodes, not among the source folders. With
    ''' folders of types A, B, A and FolderType A, the second node has index 1 while its tag, read
    ''' by SelectedID, is "2".
    ''' </summary>
    Public Overloads Property SelectedIndex() As Integer '

        Get
            If SelectedNode Is Nothing Then Return -1
            Return SelectedNode.Index
        End Get
        Set(ByVal Value As Integer)

        End Set

    End Property

    ''' <summary>
    ''' FillTreeView adds every node at the root, so any node it created gives 0 here, which is also
    ''' the value when nothing is selected.
    ''' </summary>
    Public Overloads Property SelectedLevel() As Integer
        Get
            If SelectedNode Is Nothing Then Return 0
            Return SelectedNode.Level
        End Get
        Set(ByVal Value As Integer)

        End Set

    End Property

    ''' <summary>
    ''' When this is Nothing, or its ReportFolders is Nothing, FillTreeView lists the
    ''' application-wide folders instead.
    ''' </summary>
    Public Overloads Property Reporting() As Reporting
        Get
            Return _Reporting
        End Get
        Set(ByVal Value As Reporting)
            _Reporting = Value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public ReadOnly Property FolderSelected() As Boolean
        Get
            FolderSelected = True
        End Get
    End Property


    Public Property RootName() As String
        Get

        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Property IsExandable() As Boolean
        Get
            IsExandable = True
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    Public Property Expanded() As Boolean
        Get
            Expanded = True
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    Public Property ExpandedHeight() As Integer
        Get

        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property ExpandFolders() As Boolean
        Get
            ExpandFolders = True
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    Public ReadOnly Property IsSelected() As Boolean
        Get
            IsSelected = True
        End Get

    End Property

    ''' <summary>
    ''' All the Selected properties go through this, so they follow whatever node the tree currently
    ''' has selected.
    ''' </summary>
    Public ReadOnly Property SelectedNode() As TreeNode
        Get
            Return FolderTree.SelectedNode
        End Get
    End Property

    Public ReadOnly Property SelectedImageKey() As String
        Get

        End Get
    End Property

    Public ReadOnly Property SelectedText() As String
        Get
            If SelectedNode Is Nothing Then Return ""
            Return SelectedNode.Text
        End Get
    End Property

    ''' <summary>
    ''' Val turns the node's tag string into a number. For nodes made by FillTreeView, that number
    ''' is the folder's index in the collection the tree was filled from. An empty tag,
    ''' AddTreeNode's default, gives 0.
    ''' </summary>
    Public ReadOnly Property SelectedID() As Integer
        Get
            If SelectedNode Is Nothing Then Return 0
            Return CInt(Val(SelectedNode.Tag))
        End Get
    End Property

    Public ReadOnly Property SelectedKey() As String
        Get

        End Get
    End Property

    Public ReadOnly Property SelectedToolTip() As String
        Get

        End Get
    End Property


#Region "Context Menu"
    Private Sub PopupContextMenu()

    End Sub
    Public Function SelectNode(ByVal nKey As String)

    End Function

    Public Function SelectNode(ByVal nLevel As Integer)

    End Function

    ''' <summary>
    ''' FolderType and Reporting must be set before this call, because the rebuild filters and
    ''' sources folders from them.
    ''' </summary>
    Public Sub LoadData()

        FillTreeView()

    End Sub

    ''' <summary>
    ''' One node per report folder of the folder type: the report's own folders, or the
    ''' application's when the report has none; each keyed by its GUID, its tag its index.
    ''' </summary>
    Private Sub FillTreeView()
        ' Clearing first lets LoadData run again without duplicating nodes.
        FolderTree.Nodes.Clear()
        Dim folders As ReportItemFolders = Nothing
        If Me.Reporting IsNot Nothing Then folders = Me.Reporting.ReportFolders
        ' The report's own folder list takes precedence, and the application-wide list is used
        ' only when the report gives none.
        If folders Is Nothing Then folders = MainWindow.AppReportFolders
        For Each folder As ReportItemFolder In folders
            If folder.FolderType = Me.FolderType Then
                ' The index is taken from the full collection, so it counts folders of other types
                ' too and stays valid for looking the folder up in that collection later.
                AddTreeNode(folder.Name, folder.GUID, folder.Description, CStr(folders.IndexOf(folder)))
            End If
        Next
        ' Selecting the first node means the Selected properties return a folder as soon as
        ' loading finishes. An empty result leaves no selection, so they return their empty
        ' values.
        If FolderTree.Nodes.Count > 0 Then FolderTree.SelectedNode = FolderTree.Nodes(0)
    End Sub

    Private Sub UpdateTreeView()

    End Sub

    ''' <summary>
    ''' The key becomes the node's Name, which SelectedGUID returns. The tag is stored as a string,
    ''' which SelectedID parses with Val.
    ''' </summary>
    Public Function AddTreeNode(ByVal nName As String, ByVal nKey As String, ByVal nToolTip As String, Optional ByVal nTag As String = "", Optional ByVal nKeyText As String = "") As TreeNode
        ' Nodes.Add with a key and text adds the node at the root level and returns it, so
        ' repeated calls build a flat list.
        Dim node As TreeNode = FolderTree.Nodes.Add(nKey, nName)
        node.ToolTipText = nToolTip
        node.Tag = nTag
        Return node
    End Function

    Public Sub RemoveNode()

    End Sub
#End Region

#Region "Event Delegates"
    Private Sub mnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ClosePopup()

    End Sub
#End Region

#Region "Treeview"
    Private Sub FolderTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub FolderTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    Private Sub FolderTree_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)

    End Sub

    Private Sub FolderTree_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

    End Sub

    Private Sub _FolderTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub cmdExpand_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub picFolder_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub FolderTree_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

    End Sub
#End Region

#Region "Panel"
    ''' <summary>
    ''' Carries the clicked tree node to subscribers as a public field.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("NodeClickEventArgs_NET.NodeClickEventArgs")> _
    Public NotInheritable Class NodeClickEventArgs
        Inherits System.EventArgs

        Public Node As TreeNode

        ''' <summary>
        ''' The node is only read and assigned to the field here, so passing it ByRef has no effect
        ''' on the caller's variable.
        ''' </summary>
        Public Sub New(ByRef argnode As TreeNode)
            Node = argnode
        End Sub

    End Class


    Private Sub ExpandTreeNode(Optional ByVal nTreeNode As TreeNode = Nothing)

    End Sub
    Private Sub ReloadFolders()

    End Sub

    Private Sub txtSelected_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSelected_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub cmdExpand_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MapSize()

    End Sub

    Private Sub MapData()


    End Sub

    Private Sub ReportItemFolderList_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FolderTree_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)

    End Sub

    Private Sub FolderTree_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)

    End Sub

#End Region

End Class

End Namespace
