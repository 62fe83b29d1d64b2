Partial Public Class DataFolderList

    Const COLLAPED_HEIGHT As Int16 = 200

    Private m_ExpandClicked As Boolean = False
    ''' <summary>
    ''' The control starts expanded, with m_Expanded and m_Collapsed holding opposite values.
    ''' </summary>
    Private m_Expanded As Boolean = True
    Private m_Collapsed As Boolean = False

    Private m_MouseOverTree As Boolean = False

    'Height that this control is to change on expand/collapse
    Private m_iHeightE1 As Integer
    Private m_iHeightE2 As Integer

    'current text that folders contained within this control are to be contain
    Private m_FolderTypeText As String

    Private m_TypeAndHandle As Boolean = False

    Private m_scProc As Boolean
    Private m_Active As Boolean = True
    Private m_bResource As Boolean = True
    Private m_bInstance As Boolean = True
    Private m_bDispLast As Boolean = True
    Private m_iExpandedHeight As Integer

    Public Event Expand(ByVal lWidth As Integer, ByVal lHeight As Integer)
    Public Event Collapse(ByVal lWidth As Integer, ByVal lHeight As Integer)
    Public Event Selected(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' NodeClick and NodeClicked are separate events. A handler of one never receives the other, so
    ''' a subscriber must pick the form it expects.
    ''' </summary>
    Public Event NodeClick(ByVal node As System.Windows.Forms.TreeNode)
    Public Event NodeClicked(ByVal ro As NodeClickEventArgs)
    Public Event NodeDblClicked(ByVal node As System.Windows.Forms.TreeNode)
    Public Event ExpandedHeightChange(ByVal lHeight As Integer)

    Private m_keyGUID As String
    Private m_keyText As String
    Private m_SolutionsFolderID As Integer
    Private m_SelectedID As Integer

    Private m_DataFolders As MIROVAN.DataAssetEngine.DataFolders
    Private m_folderType As MIROVAN.DataAssetEngine.DataFolder.FolderTypes

    Private m_ShowFolderContents As Boolean = True
    Private m_disableContextMenu As Boolean = True

    ''' <summary>
    ''' Text of the root node
    ''' </summary>
    Public Property RootText() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' GUID of the currently selected node
    ''' </summary>
    Public Property SelectedGUID() As String
        Get
            Return If(FolderTree.SelectedNode Is Nothing, Nothing, CStr(FolderTree.SelectedNode.Tag))
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Index of the currently selected node
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Level of the currently selected node
    ''' </summary>
    Public Property SelectedLevel() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' The data folders shown by this control
    ''' </summary>
    Public Property DataFolders() As MIROVAN.DataAssetEngine.DataFolders
        Get
            Return m_DataFolders
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataFolders)
            m_DataFolders = value
        End Set
    End Property

    ''' <summary>
    ''' The type of folders shown by this control
    ''' </summary>
    Public Property FolderType() As MIROVAN.DataAssetEngine.DataFolder.FolderTypes
        Get
            Return m_folderType
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataFolder.FolderTypes)
            m_folderType = value
        End Set
    End Property

    ''' <summary>
    ''' The dialog options the folder dialogs set on this control (the folder's URI, drag and drop,
    ''' folder add/explore, property view, the dialog's OK/Cancel buttons, password validation,
    ''' editing a name, move mode), kept as given.
    ''' </summary>
    Public Property CanShowURI As Boolean
    Public Property EnableDragDrop As Boolean
    Public Property EnableFolderAdd As Boolean
    Public Property EnableFolderExplore As Boolean
    Public Property EnablePropertyView As Boolean
    Public Property CancelButton As System.Windows.Forms.Button
    Public Property OKButton As System.Windows.Forms.Button
    Public Property PasswordValidationEnabled As Boolean
    Public Property CanUserEditName As Boolean
    Public Property DataFolderID As Integer
    Public Property MoveMode As Boolean

    ''' <summary>
    ''' The type of folders shown by this control (the same as FolderType)
    ''' </summary>
    Public Property DataFolderType() As MIROVAN.DataAssetEngine.DataFolder.FolderTypes
        Get
            Return m_folderType
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataFolder.FolderTypes)
            m_folderType = value
        End Set
    End Property

    ''' <summary>
    ''' The nodes of the folder tree
    ''' </summary>
    Public ReadOnly Property Nodes() As TreeNodeCollection
        Get
            Return FolderTree.Nodes
        End Get
    End Property

    ''' <summary>
    ''' The selected nodes (the tree's one selected node, or none)
    ''' </summary>
    Public ReadOnly Property SelectedNodes() As List(Of TreeNode)
        Get
            Dim nodes As New List(Of TreeNode)
            If FolderTree.SelectedNode IsNot Nothing Then nodes.Add(FolderTree.SelectedNode)
            Return nodes
        End Get
    End Property

    ''' <summary>
    ''' Determines if the folder contents are shown
    ''' </summary>
    Public Property ShowFolderContents() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Determines if the default context menu is disabled
    ''' </summary>
    Public Property DisableDefaultContextMenu() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Determines if a folder is selected
    ''' </summary>
    Public ReadOnly Property FolderSelected() As Boolean
        Get
            Return FolderTree.SelectedNode IsNot Nothing AndAlso FolderTree.SelectedNode.Parent IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns a string to the data type of the app contents folder
    ''' </summary>
    Public Property RootName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    '''Determines if the item is collapsed or expanded
    ''' </summary>
    Public Property IsExandable() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property


    ''' <summary>
    ''' Determines if the item is collapsed or expanded
    ''' </summary>
    Public Property Expanded() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Returns the height of the control when expanded
    ''' </summary>
    Public Property ExpandedHeight() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Determines if the folders are expanded
    ''' </summary>
    Public Property ExpandFolders() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Determines if this node is selected
    ''' </summary>
    Public ReadOnly Property IsSelected() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns the currently selected Tree Node
    ''' </summary>
    Public ReadOnly Property SelectedNode() As TreeNode
        Get
            Return FolderTree.SelectedNode
        End Get
    End Property

    ''' <summary>
    ''' The folder path of the node: its text after its parents' from the root down (the data output
    ''' dialog shows it as the output's location). Empty for no node.
    ''' </summary>
    Public Function GetFolderPath(ByVal node As TreeNode) As String
        If node Is Nothing Then Return String.Empty
        Return node.FullPath
    End Function

    ''' <summary>
    ''' Returns the currently selected Tree Node ImageKey
    ''' </summary>
    Public ReadOnly Property SelectedImageKey() As String
        Get

        End Get
    End Property

    ''' <summary>
    ''' Returns the currently selected Tree Node Text
    ''' </summary>
    Public ReadOnly Property SelectedText() As String
        Get
            Return If(FolderTree.SelectedNode Is Nothing, Nothing, FolderTree.SelectedNode.Text)
        End Get
    End Property

    ''' <summary>
    ''' Returns the currently selected Tree Node ID
    ''' </summary>
    Public ReadOnly Property SelectedID() As Integer
        Get
            Return If(FolderTree.SelectedNode Is Nothing, 0, CInt(Val(FolderTree.SelectedNode.ToolTipText)))
        End Get
    End Property

    ''' <summary>
    ''' Returns the currently selected Tree Node Key
    ''' </summary>
    Public ReadOnly Property SelectedKey() As String
        Get
            Return If(FolderTree.SelectedNode Is Nothing, Nothing, FolderTree.SelectedNode.Name)
        End Get
    End Property

    ''' <summary>
    ''' Returns the currently selected Tree Node ToolTipText
    ''' </summary>
    Public ReadOnly Property SelectedToolTip() As String
        Get
            Return If(FolderTree.SelectedNode Is Nothing, Nothing, FolderTree.SelectedNode.ToolTipText)
        End Get
    End Property

    ''' <summary>
    ''' selects a node based on the function configuration paramters
    ''' </summary>
    Private Sub SelectNode()

    End Sub

    ''' <summary>
    ''' Sets the selected node to the node key passed
    ''' </summary>
    Public Function SelectNode(ByVal sNodeKey As String)

    End Function

    ''' <summary>
    ''' Selects the node with the index of the ID past
    ''' </summary>
    Public Function SelectNode(ByVal sNodeID As Integer)

    End Function

    ''' <summary>
    ''' Initialzes the control and loads the tables contents to the control
    ''' </summary>
    Public Sub LoadData()
        'clear the tree view
        FolderTree.Nodes.Clear()

        'show the folder contents and create the root node
        ShowFolderContexts()
        ' Runs after the Clear so the tree holds only the new root. Reversing the two steps would
        ' wipe the root just added.
        CreateRootNode()
        AddFolderNodes()
    End Sub

    ''' <summary>
    ''' Displays the root node of the folder tree
    ''' </summary>
    Private Sub ShowFolderContexts()
        FolderTree.Visible = m_ShowFolderContents
    End Sub

    ''' <summary>
    ''' Adds the folders of DataFolders of this FolderType under their parent folders (the root
    ''' for a folder without a known parent).
    ''' </summary>
    Private Sub AddFolderNodes()
        If m_DataFolders Is Nothing OrElse FolderTree.Nodes.Count = 0 Then Return
        Dim pending As New List(Of MIROVAN.DataAssetEngine.DataFolder)
        For Each folder As MIROVAN.DataAssetEngine.DataFolder In m_DataFolders
            If folder.FolderType = m_folderType Then pending.Add(folder)
        Next
        Do While pending.Count > 0
            Dim added As Integer = 0
            For Each folder As MIROVAN.DataAssetEngine.DataFolder In pending.ToArray()
                Dim parents() As TreeNode = If(String.IsNullOrEmpty(folder.ParentGUID), New TreeNode() {}, FolderTree.Nodes.Find(folder.ParentGUID, True))
                Dim isOrphan As Boolean = parents.Length = 0 AndAlso Not pending.Any(Function(f) f.GUID = folder.ParentGUID)
                If parents.Length > 0 OrElse isOrphan Then
                    Dim nodes As TreeNodeCollection = If(parents.Length > 0, parents(0).Nodes, FolderTree.Nodes(0).Nodes)
                    Dim node As TreeNode = nodes.Add(folder.GUID, folder.FolderName)
                    node.ToolTipText = CStr(folder.ID)
                    node.Tag = folder.GUID
                    pending.Remove(folder)
                    added += 1
                End If
            Next
            If added = 0 Then Exit Do
        Loop
        FolderTree.ExpandAll()
    End Sub

    ''' <summary>
    ''' Sets the control's context menu user interface options
    ''' </summary>
    Private Sub SetNodeContextMenu()

    End Sub

    ''' <summary>
    ''' Create the root node for the app
    ''' </summary>
    Private Sub CreateRootNode()

        ' DataAsset folders get the fixed header "Folders". Every other type shows its enum member
        ' name, so renaming a FolderTypes member changes the header text. A value with no named
        ' member shows as its number.
        Select Case Me.FolderType

            Case DataAssetEngine.DataFolder.FolderTypes.DataAsset
                Me.txtSelected.Text = "Folders"

            Case Else
                Me.txtSelected.Text = Me.FolderType.ToString

        End Select

        'add in the expand image
        Me.cmdExpand.Image = Me.FolderImages.Images(0)

        'Create the Root Note Node
        AddTreeNode(Me.cboSelected.Text, Me.FolderType.ToString, "0", "")

        'add the treeview to the control
        Me.Controls.Add(Me.FolderTree)

        'enable text editing
        Me.FolderTree.LabelEdit = True
    End Sub

    ''' <summary>
    ''' Adds an object to the treeview
    ''' </summary>
    Public Function AddTreeNode(ByVal sKey As String,
                                ByVal sText As String,
                                ByVal sToolTipText As String,
                                Optional ByVal sImageKey As String = "",
                                Optional ByVal sToolTipID As String = "") As TreeNode

        Dim node As System.Windows.Forms.TreeNode
        ' The first node is the root; later ones go under the selected node, else the root.
        If FolderTree.Nodes.Count = 0 Then
            node = FolderTree.Nodes.Add(sKey, sText, sImageKey, sImageKey)
        Else
            node = If(FolderTree.SelectedNode, FolderTree.Nodes(0)).Nodes.Add(sKey, sText, sImageKey, sImageKey)
        End If
        node.ToolTipText = sToolTipText
        node.Tag = If(String.IsNullOrEmpty(sToolTipID), sKey, sToolTipID)
        Return node
    End Function

    ''' <summary>
    ''' Deletes a node
    ''' </summary>
    Public Sub RemoveNode()

    End Sub

    Private Sub mnuPopup_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the control's context menu handler
    ''' </summary>
    Private Sub SetContextMenu()
        Dim iLoop As Integer
    End Sub

    ''' <summary>
    ''' With no Handles clause this runs only if attached with AddHandler. FolderTree.KeyDown
    ''' already reaches FolderTree_MouseDown through its Handles clause, so attaching this as well
    ''' would run both on each key press.
    ''' </summary>
    Private Sub FolderTree_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub


    Private Sub FolderTree_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
    End Sub

    ''' <summary>
    ''' Determines if this node key can be changed
    ''' </summary>
    Private Sub FolderTree_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        Dim CurrentItem As Object
    End Sub

    Private Sub FolderTree_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
    End Sub

    Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSelected.KeyDown
    End Sub

    Private Sub cbo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSelected.MouseDown
    End Sub

    ''' <summary>
    ''' One handler serves the expand button, the header text box and the folder picture, so a mouse
    ''' press on any part of the header is treated alike; sender tells them apart.
    ''' </summary>
    Private Sub MouseDownHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdExpand.MouseDown, txtSelected.MouseDown, picFolder.MouseDown
    End Sub

    Private Sub FolderTree_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles FolderTree.NodeMouseClick
        FolderTree.SelectedNode = e.Node
        RaiseEvent NodeClick(e.Node)
        RaiseEvent NodeClicked(New NodeClickEventArgs(e.Node))
    End Sub

    ''' <summary>
    ''' This overload shares its name with the Click handler below but has different parameters, so
    ''' VB keeps both. A call to cmdExpand_Click() with no arguments binds here, with currentNode as
    ''' Nothing.
    ''' </summary>
    Private Sub cmdExpand_Click(Optional ByVal currentNode As System.Windows.Forms.TreeNode = Nothing)

    End Sub

    Private Sub ToggleExpanded()

    End Sub

    ''' <summary>
    ''' Handles a collapse/expand clicl on the folder tree 
    ''' </summary>
    Private Sub cmdExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpand.Click, txtSelected.DoubleClick, FolderTree.DoubleClick
    End Sub

    ''' <summary>
    ''' Despite its name this handler is bound to FolderTree.KeyDown and receives key data, not
    ''' mouse data.
    ''' </summary>
    Private Sub FolderTree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FolderTree.KeyDown
    End Sub

    ''' <summary>
    ''' Declared with plain EventArgs, which VB accepts for MouseMove. The cursor position is not
    ''' available here unless e is cast to MouseEventArgs.
    ''' </summary>
    Private Sub FolderTree_MouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderTree.MouseMove
    End Sub

    ''' <summary>
    ''' Also takes plain EventArgs, so the new node must be read from FolderTree.SelectedNode or by
    ''' casting e to TreeViewEventArgs.
    ''' </summary>
    Private Sub FolderTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderTree.AfterSelect
        RaiseEvent Selected(Me, e)
    End Sub

    ''' <summary>
    ''' Sets the max height of the app tree control. The class must be set to collapsed before allowing this call to be made.
    ''' </summary>
    Private Sub SetExpandedHeight()
    End Sub

    ''' <summary>
    ''' Expands the instance items of the tree
    ''' </summary>
    Private Sub ExpandInstance()
    End Sub

    Private Sub Folder_Root_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Setting e.Cancel to True stops the node from collapsing. With no Handles clause, this runs
    ''' only once attached with AddHandler.
    ''' </summary>
    Private Sub Folder_Root_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    End Sub

    ''' <summary>
    ''' Setting e.Cancel to True stops the node from expanding. With no Handles clause, this runs
    ''' only once attached with AddHandler.
    ''' </summary>
    Private Sub Folder_Root_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    End Sub


    ''' <summary>
    ''' ProgId fixes the COM name of this class. Renaming the class leaves that name unchanged, and
    ''' changing the string stops COM clients that create it by the old name from finding it.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("NodeClickEventArgs_NET.NodeClickEventArgs")> _
    Public NotInheritable Class NodeClickEventArgs
        Inherits EventArgs

        Public Node As TreeNode

        ''' <summary>
        ''' ByRef lets the constructor assign back to the caller's variable. This body only reads
        ''' it, so the caller's node is left unchanged.
        ''' </summary>
        Public Sub New(ByRef nod As TreeNode)
            Node = nod
        End Sub
    End Class
End Class
