' Edits a data folder's name, description, reference, hidden flag and notes, or creates a new
' folder under a parent chosen in a folder picker. Assigning DataFolder stores the folder, keeps
' it as OriginalData unless IsCopy is already true, and calls LoadData. With no folder, LoadData
' fills the picker with the store's folders of FolderType instead. OK runs SaveData, which writes
' the fields into the folder and sets HasSaved before the form closes, while Cancel closes without
' writing. IsCopy, FolderType and DefaultFolder must therefore be set before DataFolder.
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.ProjectMgr
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataAssetDesigner.My.Resources
Imports MIROVAN.DataAssetEngine.DataField
Imports MIROVAN.EnhControls
Imports MIROVAN.DataAssetEngine.ModelAsset.DataModel

Public Class frmDataFolder


#Region "Property"
#Region "Public Property"

#Region "Shared Property"

    Public Property ParentGUID As String

    Public Property ParentIndex As Integer

    Public Property ParentLevel As Integer

#End Region


#End Region

#Region "Private Variables"
    Private _DataFolder As DataFolder
    Private _DefaultFolder As DataFolder
    Private _OriginalData As DataFolder
    ''' <summary>
    ''' Never set in this form, so it stays False unless changed elsewhere.
    ''' </summary>
    Private _Changed As Boolean = False
    Private _Loaded As Boolean = False
    Private _Saved As Boolean = False
    Private _IsCopy As Boolean = False
    Private _Dirty As Boolean = False


#End Region

#Region "Property Methods"
    Public Property RootText As String

    Public Property FolderType As DataAssetEngine.DataFolder.FolderTypes
    ''' <summary>
    ''' The setter ignores its value, so the getter always reflects CheckChanged.
    ''' </summary>
    Public Property FolderChanged As Boolean
        Get
            Return CheckChanged()
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property DataFolderID As Integer

    Public Property DataFolderGUID As Guid

    ''' <summary>
    ''' Assigning Nothing still runs LoadData and leaves OriginalData as it was.
    ''' </summary>
    Public Property DataFolder As DataFolder
        Get
            Return _DataFolder
        End Get
        Set(ByVal value As DataFolder)
            _DataFolder = value
            If value IsNot Nothing Then
                ' When not a copy, OriginalData and DataFolder hold the same object, so edits made
                ' by SaveData also appear through OriginalData.
                If Not _IsCopy Then
                    _OriginalData = _DataFolder
                End If
            End If

            LoadData()
        End Set
    End Property

    Public Property DefaultFolder As DataFolder
        Get
            Return _DefaultFolder
        End Get
        Set(ByVal value As DataFolder)
            _DefaultFolder = value
        End Set
    End Property


    Public Property OriginalData() As DataFolder
        Get
            Return _OriginalData
        End Get
        Set(ByVal value As DataFolder)
            _OriginalData = value
        End Set
    End Property

    Public Property IsCopy As Boolean
        Get
            Return _IsCopy
        End Get
        Set(ByVal value As Boolean)
            _IsCopy = value
        End Set
    End Property

    Public Property HasLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Property HasSaved() As Boolean
        Get
            Return _Saved
        End Get
        Set(ByVal value As Boolean)
            _Saved = value
        End Set
    End Property

    Public Property IsDirty() As Boolean
        Get
            Return _Dirty
        End Get
        Set(ByVal value As Boolean)
            _Dirty = value
        End Set
    End Property


    Public Property IsNew() As Boolean

#End Region

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saving must come before Close so HasSaved and DataFolder are set when the dialog returns.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        SaveData()
        Me.Close()
    End Sub


    Private Sub frmDataFolder_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmDataFolder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtName_KeyPress(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#Region "Public Methods"

#Region "Load and Save Methods"

    ''' <summary>
    ''' With no folder the function ends without a Return and so yields False, the Boolean default.
    ''' </summary>
    Public Function CheckChanged() As Boolean
        If DataFolder IsNot Nothing Then
            Return _Changed

        End If
    End Function
    Public Sub LoadDefaults()

    End Sub
    Public Sub LoadData()

        ' Setting HasLoaded to True makes every later call, including the one from the DataFolder
        ' setter, do nothing.
        If _Loaded Then Exit Sub

        If DataFolder IsNot Nothing Then
            ' For an existing folder only the caption and label are set here.
            Me.Text = "Details - " & DataFolder.DisplayText
            lblDataSource.Text = Me.Text
        Else

            If DefaultFolder Is Nothing Then
                LoadRootAndChildren()
            Else
                LoadRootAndChildren(DefaultFolder)

            End If

            lblDataSource.Text = "New Folder"

        End If


    End Sub

    Private Sub LoadRootAndChildren(Optional ByVal e As DataFolder = Nothing)
        ' The store's folders of the dialog's type; the new folder goes under the one chosen.
        Dim store = AppData.DataAssetStore
        FolderSelect1.FolderType = FolderType
        ' The enum value indexes this array, so value 0 gives DataQueryFolders and value 2 gives
        ' DataReportFolders; a value outside 0 to 4 throws IndexOutOfRangeException.
        FolderSelect1.DataFolders = {store.DataQueryFolders, store.DataSourceFolders, store.DataReportFolders, store.DataExecutionPlanFolders, store.DataOutputFolders}(FolderType)
        FolderSelect1.LoadData()
    End Sub

    Public Sub SaveData()
        ' The fields into the folder (a new one of the dialog's type under the chosen folder).
        If _DataFolder Is Nothing Then _DataFolder = New DataFolder With {.FolderType = FolderType, .ParentGUID = FolderSelect1.SelectedGUID, .CreatedDate = Now}
        ' An existing folder is changed in place, with CreatedDate and ParentGUID left untouched;
        ' only ModifiedDate is refreshed.
        _DataFolder.FolderName = txtName.Text
        _DataFolder.Description = txtDesription.Text
        _DataFolder.Reference = txtReference.Text
        _DataFolder.IsHidden = chkIsHidden.Checked
        _DataFolder.Notes = txtNotes.Text
        _DataFolder.ModifiedDate = Now
        ' HasSaved stays False when the dialog is cancelled, which is the only sign here that OK
        ' was pressed.
        _Saved = True
    End Sub

    Private Sub InitialiseNewData()

    End Sub

    Private Sub InitialiseRootAndChildren()

    End Sub

    Private Sub InitialiseLocationChildren()

    End Sub

#End Region

#End Region

#Region "Private Events"




    Private Sub txtbox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub UpdateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub tabData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub UpdateNodeName(ByVal e As System.Windows.Forms.TreeNode)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
