' A Windows form for browsing and editing a vault of passwords grouped in folders. Folders live
' only as tree nodes, each node's Tag holding its DataPasswordFolder. Passwords live in the flat
' PasswordStore, and each one's Parent points to its folder object, or is Nothing at the top
' level. Selecting a node lists that folder's passwords, and selecting a row shows its details.
' LoadPasswordFile deserializes the XML vault and rebuilds both the tree and the store through
' LoadVaultItems; SavePasswordFile walks the tree back into the same shape through GetVaultItems.
' Edits set mblnIsDirty, and loading or saving clears it and records the path in m_KeyStore.
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.PasswordVault
Imports MIROVAN.ContentEditor
Imports MIROVAN.EnhControls

Partial Public Class PasswordManagementForm
    Implements IMRUClient

#Region "Variable Declarations"

    Public WithEvents DataEncryption As DataEncryption
    Public Property PasswordStore As DataPasswordStore
    Public Property PDFSettings As ContentConvertor.PDFDocument.Settings

    Public Property FileExtensions As String

#Region "MRU File Manager"

    ''' <summary>
    ''' Created in the Load handler; LoadPasswordFile and SavePasswordFile check it for Nothing, so
    ''' a file loaded or saved before Load has run is not added to the recent list.
    ''' </summary>
    Private MRUFileManager As MRUFileManager
    Private mstrMRUPath As String                '   path to MRU file
    Private mblnDefaultMRUPath As Boolean        '  the MRU file into the application directory
    Private pblnLoadFile As Boolean
    ''' <summary>
    ''' Path of the vault last opened or saved; SaveFile_Click writes to it without asking, unless
    ''' it is empty or Save As was chosen.
    ''' </summary>
    Private m_KeyStore As String

#End Region


    ''' <summary>
    ''' Set by adding, editing, deleting and moving passwords and folders; cleared only after a
    ''' successful load or save.
    ''' </summary>
    Private mblnIsDirty As Boolean               '   True if data is dirty and therefore needs initialization
    Private mblnClosing As Boolean               '   true while shutting down, no update event should be fired during this time
    Private mintLeftMouseX As Short              '   X coordinate where the left mouse pressed on the screen for the last time
    Private mintTopMouseY As Short               '   Y coordinate where the left mouse pressed on the screen for the last time



    Private strPDFFilter As String




    Dim mblnCutItem As Boolean
    Dim strCopyString As String

    Dim strPDFPassword As String

#End Region

    ''' <summary>
    ''' Takes a password store file picked from the recent files list as the form's store.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        ' Set before loading; LoadPasswordFile sets it again only if the read succeeds, so after a
        ' failed read this field still holds the picked path.
        m_KeyStore = fileName
        LoadPasswordFile(fileName)
    End Sub

#Region "Password Store"

    Private Sub PasswordManagementForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A store assigned by the caller before the form loads is kept; one is created only when
        ' none was given.
        If PasswordStore Is Nothing Then PasswordStore = New DataPasswordStore
        lsvItems.Columns.Clear()
        ' The column order must match the SubItems order used in ShowPasswords: name, then login,
        ' then URL.
        lsvItems.Columns.Add("Name", 160)
        lsvItems.Columns.Add("User Login", 120)
        lsvItems.Columns.Add("Website URL", 200)
        ' The list control holds a list view: its selection shows the details, a double click edits.
        AddHandler lsvItems.ListView.ItemSelectionChanged, AddressOf lsvItems_ItemSelectionChanged
        AddHandler lsvItems.ListView.DoubleClick, AddressOf EditPassword_Click
        ' The vault files opened or saved here, for File > Recent.
        MRUFileManager = New MRUFileManager
        ' Registry key under which the recent-file list is kept; LoadFromRegistry fills the list
        ' from it before any file is opened.
        MRUFileManager.Initialize("Software\MIROVAN\DataAssetDesigner\PasswordManagement\MRU")
        MRUFileManager.LoadFromRegistry()
        MRUFileManager.OwnerForm = Me
    End Sub

    ''' <summary>
    ''' The folder selected in the tree; Nothing for the top level.
    ''' </summary>
    Private Function SelectedFolder() As DataPasswordFolder
        ' TryCast means a node whose Tag is not a folder also yields Nothing and is treated like
        ' the top level.
        Return If(trvExplorer.SelectedNode Is Nothing, Nothing, TryCast(trvExplorer.SelectedNode.Tag, DataPasswordFolder))
    End Function

    Private Function SelectedPassword() As DataPassword
        ' With several rows selected, only the first counts for details, copying, editing and
        ' moving.
        Return If(lsvItems.SelectedItems.Count = 0, Nothing, TryCast(lsvItems.SelectedItems(0).Tag, DataPassword))
    End Function

    ''' <summary>
    ''' Lists the passwords of the selected folder.
    ''' </summary>
    Private Sub ShowPasswords(Optional ByVal selected As DataPassword = Nothing)
        Dim folder As DataPasswordFolder = SelectedFolder()
        lsvItems.Items.Clear()
        ' Parent is compared by reference, so a password shows only under the very folder object
        ' it points to; with no node selected, passwords whose Parent is Nothing are listed. Rows
        ' follow store order, which MovePassword_Click changes.
        For Each item As DataPassword In PasswordStore.Where(Function(p) p.Parent Is folder)
            Dim row As ListViewItem = lsvItems.Items.Add(item.Name)
            row.SubItems.Add(item.UserLogin)
            row.SubItems.Add(item.WebsiteURL)
            row.Tag = item
            ' Reselects the given password; with the default Nothing no row ends up selected.
            row.Selected = item Is selected
        Next
        StatusItemsCount.Text = "Items: " & lsvItems.Items.Count
        ' Called explicitly because the rebuilt list may have lost or changed its selection.
        ShowPasswordDetails()
    End Sub

    ''' <summary>
    ''' Shows the selected password's details; the password itself only with Show Password.
    ''' </summary>
    Private Sub ShowPasswordDetails()
        Dim item As DataPassword = SelectedPassword()
        If item Is Nothing Then
            txtPasswordDetails.Text = ""
            Return
        End If
        ' The masked form has one asterisk per character, and a Nothing password becomes an empty
        ' line instead of failing; for example, a five-character password shows as "*****".
        txtPasswordDetails.Text = String.Join(vbCrLf, {"Name: " & item.Name, "User Login: " & item.UserLogin,
            "Password: " & If(chkShowPassword.Checked, item.Password, New String("*"c, If(item.Password, "").Length)),
            "EMail: " & item.EMail, "Website URL: " & item.WebsiteURL, "Description: " & item.Description})
    End Sub

    Private Sub trvExplorer_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvExplorer.AfterSelect
        ShowPasswords()
    End Sub

    Private Sub lsvItems_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs)
        ShowPasswordDetails()
    End Sub

    Private Sub chkShowPassword_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowPassword.CheckedChanged
        ShowPasswordDetails()
    End Sub

    ''' <summary>
    ''' Edits the password's settings in a property grid; True on OK.
    ''' </summary>
    Private Function EditPassword(ByVal item As DataPassword) As Boolean
        Using dlg As New System.Windows.Forms.Form With {.Text = "Password - " & item.Name, .Size = New Size(420, 460), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
            ' The grid writes straight into item while the dialog is open, so changes are live
            ' before OK or Cancel is known.
            Dim grid As New System.Windows.Forms.PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = item}
            Dim buttons As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
            Dim cancel As New System.Windows.Forms.Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim ok As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            buttons.Controls.AddRange({cancel, ok})
            dlg.Controls.AddRange({grid, buttons})
            dlg.AcceptButton = ok
            dlg.CancelButton = cancel
            ' The snapshot is taken before the grid can touch item; on any result but OK it is
            ' handed back through CopyProperties. Closing the window with its close box also
            ' returns Cancel.
            Dim saved As DataPassword = DirectCast(item.ShallowCopy(), DataPassword)
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                ' Only OK stamps the modified date and marks the vault dirty.
                item.ModifiedDate = Now
                mblnIsDirty = True
                Return True
            End If
            saved.CopyProperties(item)
            Return False
        End Using
    End Function

    Private Sub NewPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewFileToolStripButton.Click, NewFileToolStripMenuItem.Click, NewFileContextMenuItem.Click, NewItemContextMenuItem.Click
        ' The new password starts in the selected folder, or at the top level when no node is
        ' selected. It joins the store only after OK, so Cancel discards it.
        Dim item As New DataPassword With {.GUID = Guid.NewGuid().ToString(), .Name = "New Password", .Parent = SelectedFolder(), .CreatedDate = Now, .CreatedBy = Environment.UserName}
        If Not EditPassword(item) Then Return
        ' Appended at the end of the store, so it shows as the last password of its folder.
        PasswordStore.Add(item)
        ShowPasswords(item)
    End Sub

    Private Sub EditPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditItemToolStripButton.Click, EditItemContextMenuItem.Click, mnuEditItem.Click, PropertiesToolStripButton.Click, mnuFileProperties.Click, PropertiesItemContextMenuItem.Click
        Dim item As DataPassword = SelectedPassword()
        ' Also runs on a double click in the list, which does nothing when no row is selected.
        If item IsNot Nothing AndAlso EditPassword(item) Then ShowPasswords(item)
    End Sub

    Private Sub DeletePassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripButton.Click, DeleteItemContextMenuItem.Click, mnuEditDelete.Click
        If lsvItems.SelectedItems.Count = 0 Then Return
        ' Removes every selected row's password; the list rows stay until ShowPasswords rebuilds
        ' them.
        For Each row As ListViewItem In lsvItems.SelectedItems
            PasswordStore.Remove(DirectCast(row.Tag, DataPassword))
        Next
        mblnIsDirty = True
        ' Called without an argument, so no row remains selected after deleting.
        ShowPasswords()
    End Sub

    Private Sub SearchPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchToolStripButton.Click, mnuEditSearch.Click, FindListContextMenuItem.Click
        ' Opened without a modal loop, so the search window stays open while the list is used.
        Dim search As New frmSearchText With {.lsvItems = lsvItems}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' The tree's Find: the find window on the folder tree.
    ''' </summary>
    Private Sub TreeFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TreeFindToolStripMenuItem.Click
        Dim search As New frmSearchText("", "Find") With {.SearchControl = trvExplorer}
        search.Show(Me)
    End Sub

    ''' <summary>
    ''' Moves the selected password up or down one place in its folder, or to the top or bottom: the
    ''' order of the store, in which the vault is saved.
    ''' </summary>
    Private Sub MovePassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoveUpToolStripButton.Click, mnuEditMoveUp.Click, MoveUpItemContextMenuItem.Click, MoveDownToolStripButton.Click, mnuEditMoveDown.Click, MoveDownItemContextMenuItem.Click, mnuEditMoveTop.Click, MoveTopItemContextMenuItem.Click, mnuEditMoveBottom.Click, MoveBottomItemContextMenuItem.Click
        Dim item As DataPassword = SelectedPassword()
        If item Is Nothing Then Return
        ' The siblings of the password in store order, i.e. the order shown in the list.
        Dim folder As List(Of DataPassword) = PasswordStore.Where(Function(p) p.Parent Is item.Parent).ToList()
        Dim index As Integer = folder.IndexOf(item)
        Dim target As Integer = index
        ' Each check tests the sender against one direction, and only one of them matches per
        ' click. Up and down are clamped to the folder's first and last index.
        If sender Is MoveUpToolStripButton OrElse sender Is mnuEditMoveUp OrElse sender Is MoveUpItemContextMenuItem Then target = Math.Max(0, index - 1)
        If sender Is MoveDownToolStripButton OrElse sender Is mnuEditMoveDown OrElse sender Is MoveDownItemContextMenuItem Then target = Math.Min(folder.Count - 1, index + 1)
        If sender Is mnuEditMoveTop OrElse sender Is MoveTopItemContextMenuItem Then target = 0
        If sender Is mnuEditMoveBottom OrElse sender Is MoveBottomItemContextMenuItem Then target = folder.Count - 1
        ' Already at the requested end: nothing changes and the vault stays clean.
        If target = index Then Return
        PasswordStore.Remove(item)
        ' The insert index is taken after removing the item, so moving down adds 1 to land after
        ' the target. Example: store [A, B(F), C, D(F)]. Moving D up gives folder [B, D], index 1,
        ' target 0; removing D leaves [A, B, C], and inserting at IndexOf(B) = 1 gives [A, D, B,
        ' C]. Moving B down gives target 1; removing B leaves [A, C, D], and inserting at
        ' IndexOf(D) + 1 = 3 gives [A, C, D, B].
        PasswordStore.Insert(PasswordStore.IndexOf(folder(target)) + If(target > index, 1, 0), item)
        mblnIsDirty = True
        ShowPasswords(item)
    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripButton.Click, mnuFilePrint.Click
        lsvItems.Print()
    End Sub

    Private Sub PrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintPreviewToolStripButton.Click, mnuFilePrintPreview.Click
        lsvItems.PrintPreview()
    End Sub

    ''' <summary>
    ''' The list's own Copy (the chosen passwords' names, a line each), Select All, Invert Selection,
    ''' Export List (as CSV) and Page Setup; the details' Print and Preview print their text.
    ''' </summary>
    Private Sub List_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, CopyToolStripButton.Click, CopyItemContextMenuItem.Click, mnuEditSelectAll.Click, TreeContextMenuItem12.Click, mnuEditInvertSelection.Click, ListContextMenuItem12.Click, mnuFileExportList.Click, ContextMenuExportList.Click, mnuFilePageSetup.Click, TextPrintToolStripMenuItem.Click, TextPreviewToolStripMenuItem.Click
        ' The checks are independent, and each sender matches exactly one of them.
        If sender Is mnuEditCopy OrElse sender Is CopyToolStripButton OrElse sender Is CopyItemContextMenuItem Then lsvItems.CopyText(vbCrLf, True)
        If sender Is mnuEditSelectAll OrElse sender Is TreeContextMenuItem12 Then lsvItems.SelectAll()
        If sender Is mnuEditInvertSelection OrElse sender Is ListContextMenuItem12 Then lsvItems.InvertSelection()
        If sender Is mnuFileExportList OrElse sender Is ContextMenuExportList Then lsvItems.ExportCSV()
        If sender Is mnuFilePageSetup Then lsvItems.PageSetup()
        If sender Is TextPrintToolStripMenuItem Then txtPasswordDetails.Print()
        If sender Is TextPreviewToolStripMenuItem Then txtPasswordDetails.PrintPreview()
    End Sub

    Private Sub Refresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshToolStripButton.Click, RefreshListContextMenuItem.Click, TreeRefreshContextMenuItem.Click, mnuViewRefresh.Click
        ' Rebuilds the list but keeps the currently selected password selected.
        ShowPasswords(SelectedPassword())
    End Sub

    Private Sub mnuViewHideStatusBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewHideStatusBar.Click
        StatusStrip.Visible = Not StatusStrip.Visible
    End Sub

    Private Sub Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
        If sender Is mnuHelpAbout Then MIROVAN.DataAssetDesigner.ISetup.ShowAbout() Else MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripButton.Click, mnuFileExit.Click, mnuFileClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The recent vault files: the one picked opens (OpenMRUFile).
    ''' </summary>
    Private Sub mnuFileRecent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileRecent.Click
        ' The dialog is handed the form's manager, so it shows the same list kept in the registry.
        Using recent As New RecentFilesForm With {.MRUFile = MRUFileManager}
            recent.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Copies the selected password's user, password or address to the clipboard.
    ''' </summary>
    Private Sub CopyPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyUser.Click, btnCopyPassword.Click, btnCopyURL.Click, TextCopyUserToolStripMenuItem.Click, TextCopyPasswordToolStripMenuItem.Click, TextCopyURLToolStripMenuItem.Click
        Dim item As DataPassword = SelectedPassword()
        If item Is Nothing Then Return
        Dim what As String
        Dim text As String
        ' Any other sender, including the URL button and menu item, falls through to the URL
        ' branch.
        If sender Is btnCopyUser OrElse sender Is TextCopyUserToolStripMenuItem Then
            what = "User" : text = item.UserLogin
        ElseIf sender Is btnCopyPassword OrElse sender Is TextCopyPasswordToolStripMenuItem Then
            what = "Password" : text = item.Password
        Else
            what = "URL" : text = item.WebsiteURL
        End If
        ' Clipboard.SetText throws on a null or empty string, so the clipboard is left as it was
        ' and only the status line reports it.
        If String.IsNullOrEmpty(text) Then
            lblStatus.Text = what & " is empty."
            Return
        End If
        Clipboard.SetText(text)
        lblStatus.Text = what & " copied."
    End Sub

    ''' <summary>
    ''' The vault of the tree's folders (each with its folders and passwords) and the top level's
    ''' passwords.
    ''' </summary>
    Private Function GetVaultItems(ByVal nodes As TreeNodeCollection, ByVal folder As DataPasswordFolder) As DataPasswordItems
        ' Recursive: each folder's Items is rebuilt from its child nodes, replacing whatever it
        ' held. So at every level folders come first, in tree order, followed by that folder's
        ' passwords in store order. DirectCast throws if a node's Tag is not a folder.
        Dim items As New DataPasswordItems
        For Each node As TreeNode In nodes
            Dim child As DataPasswordFolder = DirectCast(node.Tag, DataPasswordFolder)
            child.Items = GetVaultItems(node.Nodes, child)
            items.Add(child)
        Next
        For Each item As DataPassword In PasswordStore.Where(Function(p) p.Parent Is folder)
            items.Add(item)
        Next
        Return items
    End Function

    Private Sub LoadVaultItems(ByVal items As DataPasswordItems, ByVal nodes As TreeNodeCollection, ByVal folder As DataPasswordFolder)
        ' A folder saved with no Items list is simply left empty.
        If items Is Nothing Then Return
        For Each item As DataPasswordBase In items
            ' Parent is reset to the object that contains the item in the file, so the reference
            ' comparisons in ShowPasswords and MovePassword_Click match the folders now in the
            ' tree.
            item.Parent = folder
            If TypeOf item Is DataPasswordFolder Then
                ' The node key is the folder's GUID and its text is the folder name, as in
                ' NewFolder_Click.
                Dim node As TreeNode = nodes.Add(item.GUID, item.Name)
                node.Tag = item
                LoadVaultItems(DirectCast(item, DataPasswordFolder).Items, node.Nodes, DirectCast(item, DataPasswordFolder))
            Else
                ' Passwords are appended in file order, which restores their order within each
                ' folder.
                PasswordStore.Add(DirectCast(item, DataPassword))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads a password file (the vault as XML, its passwords encrypted) into the tree and the store.
    ''' </summary>
    Private Sub LoadPasswordFile(ByVal fileName As String)
        Dim items As DataPasswordItems
        ' If reading or parsing fails, the current tree, store and path stay as they were; only
        ' the innermost exception's message is shown.
        Try
            Using reader As New IO.StreamReader(fileName)
                items = DirectCast(New Xml.Serialization.XmlSerializer(GetType(DataPasswordItems)).Deserialize(reader), DataPasswordItems)
            End Using
        Catch ex As Exception
            lblStatus.Text = "Error: " & ex.GetBaseException().Message
            Return
        End Try
        If PasswordStore Is Nothing Then PasswordStore = New DataPasswordStore
        ' The store is cleared only after the file has been read, so a bad file cannot empty the
        ' open vault.
        PasswordStore.Clear()
        ' Clearing the selection makes the closing ShowPasswords list the top-level passwords.
        trvExplorer.SelectedNode = Nothing
        trvExplorer.Nodes.Clear()
        LoadVaultItems(items, trvExplorer.Nodes, Nothing)
        trvExplorer.ExpandAll()
        m_KeyStore = fileName
        mblnIsDirty = False
        StatusDataSourceName.Text = fileName
        lblStatus.Text = "Opened " & fileName
        If MRUFileManager IsNot Nothing Then MRUFileManager.Add(fileName)
        ShowPasswords()
    End Sub

    Private Sub SavePasswordFile(ByVal fileName As String)
        ' The file is overwritten if it exists. No exception is caught here, so a failed write
        ' skips the path, dirty and recent-list updates below.
        Using writer As New IO.StreamWriter(fileName)
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(DataPasswordItems))
            serializer.Serialize(writer, GetVaultItems(trvExplorer.Nodes, Nothing))
        End Using
        m_KeyStore = fileName
        mblnIsDirty = False
        StatusDataSourceName.Text = fileName
        lblStatus.Text = "Saved " & fileName
        If MRUFileManager IsNot Nothing Then MRUFileManager.Add(fileName)
    End Sub

    Private Sub OpenFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenFileToolStripButton.Click, mnuFileOpenProject.Click
        Using dlg As New OpenFileDialog With {.Filter = "Password files (*.xml)|*.xml|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then LoadPasswordFile(dlg.FileName)
        End Using
    End Sub

    Private Sub SaveFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripButton.Click, mnuFileSave.Click, mnuFileSaveAs.Click
        Dim fileName As String = m_KeyStore
        ' Asks for a name when no file has been opened or saved yet, or when Save As was chosen.
        ' Cancelling the dialog saves nothing.
        If String.IsNullOrEmpty(fileName) OrElse sender Is mnuFileSaveAs Then
            Using dlg As New SaveFileDialog With {.Filter = "Password files (*.xml)|*.xml|All files (*.*)|*.*"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                fileName = dlg.FileName
            End Using
        End If
        SavePasswordFile(fileName)
    End Sub

#End Region

    ''' <summary>
    ''' Names a new folder in the folder window and adds it under the selected folder of the tree.
    ''' </summary>
    Private Sub NewFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewFolderToolStripButton.Click, NewFolderToolStripMenuItem.Click, NewFolderContextMenuItem.Click
        ' Created before the dialog so PasswordFolderForm can fill it; on Cancel it is simply
        ' dropped.
        Dim folder As New MIROVAN.PasswordVault.DataPasswordFolder With {.GUID = Guid.NewGuid().ToString()}
        Using dlg As New PasswordFolderForm With {.Folder = folder}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        ' The new folder goes under the selected node, or at the top level when none is selected.
        Dim nodes As TreeNodeCollection = If(trvExplorer.SelectedNode Is Nothing, trvExplorer.Nodes, trvExplorer.SelectedNode.Nodes)
        Dim node As TreeNode = nodes.Add(folder.GUID, folder.Name)
        node.Tag = folder
        ' Must run before the selection moves to the new node, or SelectedFolder would return the
        ' new folder itself as its own parent.
        folder.Parent = SelectedFolder()
        ' Selecting the new node raises AfterSelect, which lists its (empty) contents.
        trvExplorer.SelectedNode = node
        mblnIsDirty = True
    End Sub

    ''' <summary>
    ''' The tree's Edit and Properties: the selected folder's name and description in the folder window.
    ''' </summary>
    Private Sub EditFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TreeEditContextMenuItem.Click, TreePropertiesContextMenuItem.Click
        Dim folder As DataPasswordFolder = SelectedFolder()
        If folder Is Nothing Then Return
        ' Snapshot taken before the dialog edits the folder; on any result but OK it is handed
        ' back through CopyProperties.
        Dim saved As DataPasswordFolder = DirectCast(folder.ShallowCopy(), DataPasswordFolder)
        Using dlg As New PasswordFolderForm With {.Folder = folder, .IsNew = False}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                saved.CopyProperties(folder)
                Return
            End If
        End Using
        ' The node text is not bound to the folder, so a renamed folder must be written back to
        ' the tree by hand.
        trvExplorer.SelectedNode.Text = folder.Name
        mblnIsDirty = True
    End Sub

End Class
