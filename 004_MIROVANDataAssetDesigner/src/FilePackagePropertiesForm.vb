' Windows Forms dialog that shows one packaged file's properties and lets the user change its
' Included flag and encryption setting. The caller sets FileItem, and FileInfo or FileName, then
' calls LoadData, which fills the controls through RefreshData. Size, attributes and dates come
' from FileInfo when it is set, otherwise from FileItem. OK writes the two checkbox states back to
' FileItem and hides the form. A user close without OK is turned into a hide, so the instance
' stays usable.
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System.Data.SqlClient

Imports System.IO
Imports System.ComponentModel

Imports MIROVAN.EnhControls
Imports MIROVAN.DataAssetEngine

Public Class FilePackagePropertiesForm

    Private m_RefreshingList As Boolean = False
    ''' <summary>
    ''' Set while RefreshData runs, so a nested call returns at once instead of reloading the
    ''' controls.
    ''' </summary>
    Private m_RefreshingData As Boolean = False

    Public Property CShItem As EnhControls.CShItem  'The Shell Item (i.e. file) to load

    Public Property FileName As String

    Public Property FileItem As FileItem
    Public Property FileInfo As System.IO.FileInfo


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Indeterminate leaves FileItem.Included unchanged; LoadDetails uses that state for a
        ' false value, so an untouched box writes nothing back.
        If chkIncluded.CheckState <> CheckState.Indeterminate Then
            If chkIncluded.Checked = True Then
                FileItem.Included = True
            Else
                FileItem.Included = False
            End If
        End If

        If chkEncrypted.CheckState <> CheckState.Indeterminate Then
            If chkEncrypted.Checked = True Then
                ' This is the only encryption value the form writes; unchecking stores an empty
                ' string, which the load methods treat as not encrypted.
                FileItem.Encryption = "Symmetric:AES256"
            Else
                FileItem.Encryption = ""
            End If
        End If
        Me.Hide()
        ' Because the result is OK, the FormClosing handler no longer cancels a user close.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FolderPropertiesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel calls Close, which arrives here as a user close; the form is hidden and the close
        ' cancelled, so it is not disposed.
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub FolderPropertiesForm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub RefreshData()
        If m_RefreshingData Then Return
        m_RefreshingData = True
        ' Finally clears the guard even when a load step throws, so later refreshes still run.
        Try
            If FileItem IsNot Nothing Then
                LoadDetails()
                LoadEncryptionInfo()
            End If
            ' Called even without a FileItem, so its last branch can blank the controls.
            LoadFileSystemInfo()
        Finally
            m_RefreshingData = False
        End Try
    End Sub

    Public Sub LoadData()
        ' A file named but not given as FileInfo is read from the file system.
        If FileInfo Is Nothing AndAlso Not String.IsNullOrEmpty(FileName) AndAlso IO.File.Exists(FileName) Then
            ' An existing FileInfo is kept, and a missing file leaves it Nothing, so
            ' LoadFileSystemInfo falls back to FileItem.
            FileInfo = New IO.FileInfo(FileName)
        End If
        RefreshData()
    End Sub

    Private Sub LoadDetails()

        If Not FileItem.LocationURI.StartsWith("file:///", StringComparison.OrdinalIgnoreCase) Then
            txtLocation.Text = FileItem.LocationURI
        Else
            txtLocation.Text = FileItem.LocationURI.Substring(7)
        End If

        txtName.Text = FileItem.Name
        ' Entries with this MIME type show no extension.
        If FileItem.MimeType = "text/x-dir" Then
            txtExtension.Text = ""
        Else
            txtExtension.Text = FileItem.Extension
        End If

        chkIncluded.CheckState = CheckState.Indeterminate
        If FileItem.Included = True Then chkIncluded.CheckState = CheckState.Checked

        chkEncrypted.CheckState = CheckState.Indeterminate
        If Not String.IsNullOrEmpty(FileItem.Encryption) Then chkEncrypted.CheckState = CheckState.Checked


    End Sub

    Private Sub LoadFileSystemInfo()
        Try

            Dim objFI As System.IO.FileInfo = FileInfo

            If objFI IsNot Nothing Then

                txtType.Text = objFI.Extension
                txtSize.Text = Global.Utilities.FormatLength(objFI.Length)

                ' FileInfo values take precedence over the ones stored on FileItem.
                chkReadOnly.Checked = objFI.IsReadOnly
                chkHidden.Checked = objFI.Attributes.HasFlag(IO.FileAttributes.Hidden)

                ' Times are UTC and only the short date is shown, so the time of day is not
                ' visible.
                txtCreated.Text = objFI.CreationTimeUtc.ToShortDateString

                txtModified.Text = objFI.LastWriteTimeUtc.ToShortDateString
                txtAccessed.Text = objFI.LastAccessTimeUtc.ToShortDateString


            ElseIf FileItem IsNot Nothing Then

                txtType.Text = FileItem.Extension
                txtSize.Text = Global.Utilities.FormatLength(FileItem.Length)

                chkReadOnly.Checked = FileItem.ReadOnly
                chkHidden.Checked = FileItem.Hidden

                ' A missing date gives Nothing, so the box ends up empty.
                txtCreated.Text = FileItem.DateCreatedUTC?.ToShortDateString

                txtModified.Text = FileItem.DateModifiedUTC?.ToShortDateString
                txtAccessed.Text = FileItem.DateAccessedUTC?.ToShortDateString
            Else
                'Zero it all
                txtLocation.Text = ""
                txtExtension.Text = ""

                txtSize.Text = ""
                chkReadOnly.Checked = False
                chkHidden.Checked = False

                txtCreated.Text = ""
                txtModified.Text = ""
                txtAccessed.Text = ""
            End If

        Catch ex As Exception
            ' Any error is reported in a message box; controls filled before it keep their new
            ' values.
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try

    End Sub

    Private Sub LoadEncryptionInfo()

        ' Any non-empty Encryption string counts as encrypted, not only the value written by OK.
        If Not String.IsNullOrEmpty(FileItem.Encryption) Then
            chkEncrypted.CheckState = CheckState.Checked
        Else
            chkEncrypted.CheckState = CheckState.Indeterminate
        End If


    End Sub

    Private Sub RefreshList()

    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' The resource image is copied into a new Bitmap that the picture box displays.
        Dim img As New Bitmap(My.Resources.MelreRix_3DPlayscript_DataAsset)
        PictureBox1.Image = img


        ' Add any initialization after the InitializeComponent() call.

    End Sub


End Class
