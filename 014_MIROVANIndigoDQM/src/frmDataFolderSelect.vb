' Lets the user pick a destination folder for a data asset and hands back that folder's GUID. The
' caller sets FolderType and FolderMove, then calls SetData to fill the FolderSelect1 tree and to
' show or hide the move labels, and then shows the form. On OK, the first selected node's Tag is
' stored and read back through ParentGUID. Cancel, or OK with nothing selected, gives a Cancel
' result and leaves ParentGUID as the caller set it. Loading lays the form out right to left for
' right-to-left UI cultures.
Imports MIROVAN.Common
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataAssetEngine

Public Class frmDataFolderSelect

    ''' <summary>
    ''' Starts True and is the same flag that IsNew reads and writes; nothing in this form clears
    ''' it.
    ''' </summary>
    Dim _formIsLoading As Boolean = True
    ''' <summary>
    ''' When True, OK closes with an OK result without reading the tree, so ParentGUID keeps
    ''' whatever value it had before.
    ''' </summary>
    Dim _copy_mode As Boolean = False
    Dim _is_dirty As Boolean = False

    ''' <summary>
    ''' Holds the dialog's result: the caller may set it before showing the form, and OK overwrites
    ''' it with the text of the first selected node's Tag.
    ''' </summary>
    Private _parent_guid As String = String.Empty
    Private _parent_index As Integer = 1
    Private _parent_level As Integer
    Private _is_move As Boolean = True

    Private _folder_type As MIROVAN.DataAssetEngine.DataFolder.FolderTypes
    Private DataFolderListID_ As Integer
    Private DataFolderListGUID_ As String

#Region "Public Properties"

    Public Property ParentGUID() As String
        Get
            Return _parent_guid
        End Get
        Set(ByVal value As String)
            _parent_guid = value
        End Set
    End Property

    Public Property ParentIndex() As Integer
        Get
            Return _parent_index
        End Get
        Set(ByVal value As Integer)
            _parent_index = value
        End Set
    End Property

    Public Property ParentLevel() As Integer
        Get
            Return _parent_level
        End Get
        Set(ByVal value As Integer)
            _parent_level = value
        End Set
    End Property

    Public Property FolderMove() As Boolean
        Get
            Return _is_move
        End Get
        Set(ByVal value As Boolean)
            _is_move = value
        End Set
    End Property

#End Region

#Region "Editor Properties"

    Public Property FolderType As MIROVAN.DataAssetEngine.DataFolder.FolderTypes
        Get
            Return _folder_type
        End Get
        Set(ByVal value As MIROVAN.DataAssetEngine.DataFolder.FolderTypes)
            _folder_type = value
        End Set
    End Property

    Public Property DataFolderID() As Integer
        Get
            Return DataFolderListID_
        End Get
        Set(ByVal value As Integer)
            DataFolderListID_ = value
        End Set
    End Property

    Public Property DataFolderGUID() As String
        Get
            Return DataFolderListGUID_
        End Get
        Set(ByVal value As String)
            DataFolderListGUID_ = value
        End Set
    End Property

    Public Property IsDirty() As Boolean
        Get
            Return _is_dirty
        End Get
        Set(ByVal value As Boolean)
            _is_dirty = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return _formIsLoading
        End Get
        Set(ByVal value As Boolean)
            _formIsLoading = value
        End Set
    End Property

#End Region

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If _copy_mode Then
            ' do nothing, just close
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Return
        End If
        If FolderSelect1.SelectedNodes.Count > 0 Then
            ' Only the first selected node counts, even when several are selected. ToString is
            ' called on its Tag, so every selectable node must carry a Tag.
            Me._parent_guid = FolderSelect1.SelectedNodes(0).Tag.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' OK with no selection is treated as a cancel, so callers need only check
            ' DialogResult.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmDataFolderSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the dialog is hosted inside another form, focus goes back to that form as the
        ' dialog closes.
        Dim frm As Form = Me.ParentForm
        If Not frm Is Nothing Then
            frm.Activate()
        End If
    End Sub

    Private Sub BaseForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call SetFormLanguage()
    End Sub

    Private Sub SetFormLanguage()

    End Sub

    Private Sub frmDataFolderSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call UseRTLLanguage(Me)
    End Sub

    ''' <summary>
    ''' Lays the form out right to left where the user's language is written that way.
    ''' </summary>
    Private Sub UseRTLLanguage(ByVal frm As Form)
        If Globalization.CultureInfo.CurrentUICulture.TextInfo.IsRightToLeft Then frm.RightToLeft = RightToLeft.Yes
    End Sub

#Region "Set and Reset Data"

    ''' <summary>
    ''' Call after setting FolderType and FolderMove, since both are read here. Each call adds
    ''' another root node, so calling twice duplicates it. Folder types other than SnippetManager
    ''' get the store's folders of the type under a root node.
    ''' </summary>
    Public Sub SetData()
        ' SnippetManager uses no store list. The tree gets a single root, and picking that root
        ' sets ParentGUID to the text of Guid.Empty.
        Select Case _folder_type
            Case DataFolder.FolderTypes.SnippetManager
                ' add the root node
                Dim rn = New TreeNode(My.Resources.ROOT_FOLDER)
                rn.Tag = System.Guid.Empty.ToString
                Me.FolderSelect1.Nodes.Add(rn)
            Case Else
                ' the store's folders of the type, under a root whose tag ("") is no folder
                Dim store = AppData.DataAssetStore
                Me.FolderSelect1.FolderType = _folder_type
                ' The array is indexed by the enum's integer value, so its order must follow
                ' FolderTypes. For example, a value of 2 picks DataReportFolders, and any value
                ' outside 0 to 4 raises IndexOutOfRangeException.
                Me.FolderSelect1.DataFolders = {store.DataQueryFolders, store.DataSourceFolders, store.DataReportFolders, store.DataExecutionPlanFolders, store.DataOutputFolders}(_folder_type)
                Me.FolderSelect1.LoadData()
        End Select

        ' The three move labels show only for a move. They are set on every call, so a reused form
        ' follows the current FolderMove.
        If FolderMove Then
            Me.lblCurrentFolder.Visible = True
            Me.lblMoveFolder.Visible = True
            Me.lblMoveTo.Visible = True
        Else
            Me.lblCurrentFolder.Visible = False
            Me.lblMoveFolder.Visible = False
            Me.lblMoveTo.Visible = False
        End If
    End Sub

#End Region

#Region "Copy Properties"

    Private Sub SetParentFromNode(ByVal oDP As System.Windows.Forms.TreeNode)
        ' Takes the node's Tag as the parent GUID by implicit conversion from Object, without
        ' ToString. A Tag of Nothing leaves the field Nothing.
        Me._parent_guid = oDP.Tag

    End Sub

    Private Sub CopyNodeProperties(ByVal oDP As System.Windows.Forms.TreeNode)

    End Sub

    Private Sub CopyNodeChildren(ByVal oDP As System.Windows.Forms.TreeNode)
    End Sub

#End Region

End Class
