' Dialog for editing one report folder's name, description, reference and notes, and for choosing
' the folder it sits in. On load, LoadData calls LoadDefaults so a folder object exists, then
' copies its fields into the text boxes and sets the window title. OK runs SaveData to write the
' boxes back into ReportFolder before closing, and Cancel closes without writing. The location
' picker stores its choice in the Parent properties on the form, not on the folder object.
' ReportFolder or DefaultFolder, FolderType and DataSource are read from the form's properties
' when it loads or opens the picker.
Namespace DataReportDesigner
Public Class ReportFolderForm

    Public Enum FolderTypes As Integer
        Template = 0
        Fragment = 1
        Publish = 2
        Entitlement = 3
    End Enum

    ''' <summary>
    ''' Set True only for the span of LoadData while the text boxes are being filled.
    ''' </summary>
    Private _isLoading As Boolean

    Private Sub ReportFolderForm_Load(ByVal e As System.Object, ByVal p As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub cmdOK_Click(ByVal e As System.Object, ByVal p As System.EventArgs) Handles cmdOK.Click
        ' Saving before DialogResult is set means the folder already holds the edited values when
        ' ShowDialog returns OK.
        SaveData()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal e As System.Object, ByVal p As System.EventArgs) Handles cmdCancel.Click
        ' Text box edits are dropped here because only SaveData copies them back, but a location
        ' chosen in the picker stays in the Parent properties.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ReportFolderForm_FormClosing(ByVal e As System.Object, ByVal p As System.Windows.Forms.FormClosingEventArgs)
    End Sub

    Private Sub btnNotes_Click(ByVal e As System.Object, ByVal p As System.EventArgs)
    End Sub

    Private Sub btnProperties_Click(ByVal e As System.Object, ByVal p As System.EventArgs)
    End Sub

    Private Sub UpdateControls()
    End Sub

    Public Function CheckChanged() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A folder to edit where none was given: the default folder, or a new one.
    ''' </summary>
    Public Sub LoadDefaults()
        ' An existing ReportFolder is kept; otherwise the two-argument If takes DefaultFolder when
        ' it is not Nothing, else a new empty folder.
        If Me.ReportFolder Is Nothing Then Me.ReportFolder = If(Me.DefaultFolder, New ReportFolder())
    End Sub

    ''' <summary>
    ''' Shows the folder's name, description, reference and notes.
    ''' </summary>
    Public Sub LoadData()
        _isLoading = True
        ' Must run before the fields are read so ReportFolder is never Nothing below.
        LoadDefaults()
        txtName.Text = Me.ReportFolder.FolderName
        txtDescription.Text = Me.ReportFolder.Description
        txtReference.Text = Me.ReportFolder.Reference
        txtNotes.Text = Me.ReportFolder.Notes
        ' For example, with IsNew False and FolderName "Sales" the title becomes "Report Folder -
        ' Sales".
        Me.Text = If(Me.IsNew, "New Report Folder", "Report Folder - " & Me.ReportFolder.FolderName)
        HasLoaded = True
        _isLoading = False
    End Sub

    Private Sub LoadRoot()

    End Sub

    ''' <summary>
    ''' Puts the fields back into the folder.
    ''' </summary>
    Public Sub SaveData()
        ' Only the name is trimmed, so "  Sales " is stored as "Sales" while the other fields keep
        ' their spacing.
        Me.ReportFolder.FolderName = txtName.Text.Trim()
        Me.ReportFolder.Description = txtDescription.Text
        Me.ReportFolder.Reference = txtReference.Text
        Me.ReportFolder.Notes = txtNotes.Text
        HasSaved = True
        IsDirty = False
    End Sub

    Private Sub FillFolderList()

    End Sub

    Private Sub FillReportTemplate()
    End Sub

    Private Sub OnListClick()
    End Sub

    Private Sub FillTemplates()


    End Sub

    Private Sub RefreshFolderDetails()
    End Sub

    Private Sub ChangeData(ByVal e As System.Object, ByVal p As System.EventArgs)
    End Sub

    Private Sub ChangeNotes(ByVal e As System.Object, ByVal p As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Picks the folder this folder sits in (its parent) in the folder select window; a folder is
    ''' not put in itself.
    ''' </summary>
    Private Sub FolderSelect_Click(ByVal e As System.Object, ByVal p As System.EventArgs) Handles lblLocation.Click
        ' The Using block disposes the select window once its choice has been read.
        Using folderSelect As New ReportFolderSelect()
            folderSelect.FolderType = Me.FolderType
            folderSelect.DataSource = Me.DataSource
            ' Any result other than OK leaves the Parent properties and the label unchanged.
            If folderSelect.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Choosing the folder being edited exits quietly; the check is skipped when there is
            ' no ReportFolder.
            If Me.ReportFolder IsNot Nothing AndAlso folderSelect.FolderGUID = Me.ReportFolder.GUID Then Exit Sub
            ' All three values come from the same selection, so they are stored together.
            Me.ParentGUID = folderSelect.FolderGUID
            Me.ParentIndex = folderSelect.FolderIndex
            Me.ParentLevel = folderSelect.FolderLevel
            lblLocation.Text = "Location: " & folderSelect.FolderSelected
        End Using
    End Sub

    Private Sub SelectTemplate(tn As System.Windows.Forms.TreeNode)
    End Sub


    Private Sub btnOK_Click(ByVal e As System.Object, ByVal p As System.EventArgs)
    End Sub

    Public Property ParentGUID As String
    ''' <summary>
    ''' Stays -1 until a location is picked.
    ''' </summary>
    Public Property ParentIndex As Integer = -1
    Public Property ParentLevel As Integer = -1

    Public Property FolderType As FolderTypes

    Public Property FolderChanged As Boolean = True
    Public Property FolderID As Integer

    Public Property FolderGUID As System.Guid

    Public Property ReportFolder As ReportFolder

    Public Property DefaultFolder As ReportFolder
    Public Property OriginalData As ReportFolder

    Public Property IsCopy As Boolean = True
    Public Property HasLoaded As Boolean = True
    Public Property HasSaved As Boolean = True

    Public Property DataSource As MIROVAN.DataEngine.Core.DataSource

    Public Property IsDirty As Boolean = True

    Public Property IsNew As Boolean = True
End Class
End Namespace
