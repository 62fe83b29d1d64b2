' Runs a folder chooser built like the move dialog. On Load, GetData passes FolderType and
' DataSource to FolderSelect1 and has it load. On OK, the list's selected text, GUID, ID, index
' and level are copied into public properties before the dialog closes with OK. Cancel sets
' DialogResult Cancel, and the FormClosing handler returns at once without touching the result.
' The private walkers colour TreeNode branches by image index, using black where the move dialog's
' Show walkers use gray, and prune folder branches against the data source's Name.
Imports MIROVAN.DataEngine.Core


Namespace DataReportDesigner
Public Class ReportFolderSelect

    ''' <summary>
    ''' FolderMove reads and writes _ChooseFolder and IsNew reads and writes _CreateFolder, despite
    ''' the differing names.
    ''' </summary>
    Private _IsDirty As Boolean = False
    Private _ChooseFolder As Boolean = False
    Private _CreateFolder As Boolean = False
    ''' <summary>
    ''' While True, FolderForm_Reload reloads the list once and then clears it.
    ''' </summary>
    Private _OpenDB As Boolean = False
    Private _FolderType As ReportFolderForm.FolderTypes
    Private _FolderDirty As Boolean = False
    ''' <summary>
    ''' Filled only by cmdOK_Click, so a cancelled dialog leaves these unchanged.
    ''' </summary>
    Private _FolderSelected As String = ""
    Private _FolderID As Integer = 0
    Private _FolderLevel As Integer = 0
    Private _FolderGUID As String = ""
    Private _FolderIndex As Integer = 0
    ''' <summary>
    ''' Starts as Nothing. It must be assigned before ShowChildNodes runs, because that method reads
    ''' its Name from it.
    ''' </summary>
    Private _DataSource As DataSource = Nothing

#Region " Properties "

    ''' <summary>
    ''' Passed to the list only when GetData runs, at Load or on a flagged reload.
    ''' </summary>
    Public Property FolderType() As ReportFolderForm.FolderTypes
        Get
            Return _FolderType
        End Get
        Set(ByVal value As ReportFolderForm.FolderTypes)
            _FolderType = value
        End Set
    End Property

    Public Property FolderMove() As Boolean
        Get
            Return _ChooseFolder
        End Get
        Set(ByVal value As Boolean)
            _ChooseFolder = value
        End Set
    End Property

    Public Property FolderSelected() As String
        Get
            Return _FolderSelected
        End Get
        Set(ByVal value As String)
            _FolderSelected = value
        End Set
    End Property

    Public Property FolderID() As Integer
        Get
            Return _FolderID
        End Get
        Set(ByVal value As Integer)
            _FolderID = value
        End Set
    End Property

    Public Property FolderGUID() As String
        Get
            Return _FolderGUID
        End Get
        Set(ByVal value As String)
            _FolderGUID = value
        End Set
    End Property

    Public Property FolderIndex() As Integer
        Get
            Return _FolderIndex
        End Get
        Set(ByVal value As Integer)
            _FolderIndex = value
        End Set
    End Property

    Public Property FolderLevel() As Integer
        Get
            Return _FolderLevel
        End Get
        Set(ByVal value As Integer)
            _FolderLevel = value
        End Set
    End Property

    ''' <summary>
    ''' Used by GetData and by ShowChildNodes, which reads its Name on every index 0 or 1 node, so
    ''' assign it before the form is shown.
    ''' </summary>
    Public Property DataSource() As DataSource
        Get
            Return _DataSource
        End Get
        Set(ByVal value As DataSource)
            _DataSource = value
        End Set
    End Property

    Public Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
        Set(ByVal value As Boolean)
            _IsDirty = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return _CreateFolder
        End Get
        Set(ByVal value As Boolean)
            _CreateFolder = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The flag is cleared before GetData, so a reload happens once per time the flag is set.
    ''' </summary>
    Private Sub FolderForm_Reload(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _OpenDB = True Then
            _OpenDB = False
            GetData()
        End If
    End Sub


    Private Sub ReportFolderSelect_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    Private Sub ReportFolderSelect_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub
    Private Sub ReportFolderSelect_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Returns without changing DialogResult, leaving the result to the form and its buttons.
        Exit Sub
    End Sub
    Private Sub UserControl1_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Validated
    End Sub
    ''' <summary>
    ''' The list loads here, after the caller has had the chance to set FolderType and DataSource.
    ''' </summary>
    Private Sub ReportFolderSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetData()
    End Sub

    ''' <summary>
    ''' Takes the folder picked in the list and closes with OK.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The list's selection is captured into properties before the form closes, so it is still
        ' readable after ShowDialog returns.
        Me.FolderSelected = Me.FolderSelect1.SelectedText
        Me.FolderGUID = Me.FolderSelect1.SelectedGUID
        Me.FolderID = Me.FolderSelect1.SelectedID
        Me.FolderIndex = Me.FolderSelect1.SelectedIndex
        Me.FolderLevel = Me.FolderSelect1.SelectedLevel
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region " Procedures "

    ''' <summary>
    ''' Loads the folders of the data source into the folder list.
    ''' </summary>
    Private Sub GetData()
        ' The type and data source must be on the list before LoadData so that it loads with them.
        Me.FolderSelect1.FolderType = Me.FolderType
        Me.FolderSelect1.DataSource = Me.DataSource
        Me.FolderSelect1.LoadData()
    End Sub

    Public Sub SetData()

    End Sub


    ''' <summary>
    ''' Depth-first walk that colours parents before children. Index 0 nodes inherit their parent's
    ''' ForeColor and every other node turns black. For example, under a gray root an index 0 child
    ''' becomes gray, while an index 3 child becomes black and passes black to its own index 0
    ''' children.
    ''' </summary>
    Private Sub ShowChildNodesMove(ByVal e As TreeNode)
        If e.Nodes Is Nothing = False Then
            If e.Nodes.Count > 0 Then
                For Each nd As TreeNode In e.Nodes
                    Select Case nd.ImageIndex
                        Case 0
                            If nd.ForeColor <> e.ForeColor Then nd.ForeColor = e.ForeColor
                        Case Else

                            If nd.ForeColor <> Color.Black Then nd.ForeColor = Color.Black
                    End Select

                    ShowChildNodesMove(nd)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns e's direct non-index-0 children gray, then recurses through ShowChildNodesMove, which
    ''' uses black. Traced from a root: an index 2 child turns gray, but that child's index 2 child
    ''' turns black.
    ''' </summary>
    Private Sub HideChildNodesMove(ByVal e As TreeNode)
        If e.Nodes Is Nothing = False Then
            If e.Nodes.Count > 0 Then
                For Each nd As TreeNode In e.Nodes
                    Select Case nd.ImageIndex
                        Case 0
                            If nd.ForeColor <> e.ForeColor Then nd.ForeColor = e.ForeColor
                        Case Else
                            If nd.ForeColor <> Color.Gray Then nd.ForeColor = Color.Gray
                    End Select

                    ShowChildNodesMove(nd)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Index 0 and 1 nodes take the parent's colour and are pruned. The node whose Tag equals
    ''' data source's Name keeps its children only when it has none or one, and any other such node loses all
    ''' of them. Other nodes turn black.
    ''' </summary>
    Private Sub ShowChildNodes(ByVal e As TreeNode)
        If e.Nodes Is Nothing = False Then
            If e.Nodes.Count > 0 Then
                ' Clearing nd.Nodes alters only nd's children, not the e.Nodes collection this
                ' loop is enumerating.
                For Each nd As TreeNode In e.Nodes
                    Select Case nd.ImageIndex
                        Case 0, 1
                            If nd.ForeColor <> e.ForeColor Then nd.ForeColor = e.ForeColor
                            ' Tag is compared with the data source's Name on every visit, so a Nothing
                            ' DataSource throws here.
                            If nd.Tag = Me.DataSource.Name Then
                                If nd.Nodes.Count <> 1 Then
                                    If nd.Nodes.Count > 1 Then
                                        nd.Nodes.Clear()
                                    End If
                                End If
                            Else
                                If nd.Nodes.Count > 0 Then
                                    nd.Nodes.Clear()
                                End If
                            End If
                            ' Recursion follows pruning, so only a lone child kept under a
                            ' matching node is walked, and it is itself compared with the Name.
                            ShowChildNodes(nd)
                        Case Else

                            If nd.ForeColor <> Color.Black Then nd.ForeColor = Color.Black
                            ShowChildNodes(nd)
                    End Select

                Next
            End If
        End If
    End Sub

#End Region
End Class
End Namespace
