' A Windows Forms editor for one data source connection. Load creates a connection of
' DataSourceType when none is given, fills the folder picker from the application's data asset
' store, and then has LoadData and LoadConnectionData copy the connection into the fields. Edits
' in the fields set HasSaved to False. SaveData writes the fields back, adds the connection to the
' store if it is not there yet, and saves the store's data sources; OK closes the window only when
' that save succeeds. The connection dialog replaces the type, connection string and database, and
' the test button opens a connection and shows an error window when that throws.
Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetDesigner

Public Class frmDataSource

    ''' <summary>
    ''' Set to True for the whole of Load and reset at its end.
    ''' </summary>
    Private isLoading As Boolean
    Private isChanging As Boolean
    ''' <summary>
    ''' Set to True while SaveData writes the fields and stores them.
    ''' </summary>
    Private isSaving As Boolean

    Public FilteredProviders As DataSourceTypes()

    Property ParentGUID As String
    Property FolderChanged As Boolean = True

    Property DataSourceType As DataSourceTypes
    Property DataSource As DataSourceConnection

    'SAVE VALUES
    Property DataSourceConnectionID As Integer
    Property DataSourceConnectionGUID As Guid

    'CHANGE TRACKING
    Property DefaultDataSource As DataSourceConnection
    Property OriginalData As DataSourceConnection

    Property IsCopy As Boolean
    Property HasLoaded As Boolean
    Property HasSaved As Boolean
    Property IsDirty As Boolean
    Property IsNew As Boolean

    ''' <summary>
    ''' Runs on every key or mouse release in these controls, not only on real edits, so just moving
    ''' the caret marks the form as unsaved.
    ''' </summary>
    Private Sub DataChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConnectionString.KeyUp, txtConnectionString.MouseUp,
    txtDescription.KeyUp, txtDescription.MouseUp,
    txtName.KeyUp, txtName.MouseUp,
    txtServerName.KeyUp, txtServerName.MouseUp,
    txtDatabase.KeyUp, txtDatabase.MouseUp,
    chkEncryptConnectionString.KeyUp, chkEncryptConnectionString.MouseUp,
    FolderSelect1.Selected,
    chkDataRawEncrypted.KeyUp, chkDataRawEncrypted.MouseUp,
    txtDataRawText.TextChanged, txtDataRawFile.KeyUp, txtDataRawFile.MouseUp,
    optDataRawFile.KeyUp, optDataRawFile.MouseUp,
    optDataRawText.KeyUp, optDataRawText.MouseUp

        Debug.Print("Changed")
        Me.Cursor = Cursors.Arrow

        Me.HasSaved = False

    End Sub

    ''' <summary>
    ''' LoadConnectionData writes txtType, so this also runs during Load and after the connection
    ''' dialog.
    ''' </summary>
    Private Sub txtType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType.TextChanged
        Debug.Print("Changed")
        HasSaved = False

    End Sub

    Private Sub txtReference_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.KeyUp, txtReference.MouseUp
        Debug.Print("Changed")
        HasSaved = False
    End Sub

    ''' <summary>
    ''' Any exception from removing the three tab pages is ignored, so closing always completes.
    ''' </summary>
    Private Sub frmDataSource_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            tabDataSource.TabPages.Remove(tabDetails)
            tabDataSource.TabPages.Remove(tabNotes)
            tabDataSource.TabPages.Remove(tabDataRaw)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmDataSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The data source (a new one when none is given) in the fields; the store's data source
        ' folders in the folder list. OK and Cancel show when the window is a dialog.
        isLoading = True
        ' The form's DataSourceTypes value is converted to the DataEngine enum through its
        ' integer, so a given number must name the same type in both enums; for example, 2 stays
        ' 2.
        If Me.DataSource Is Nothing Then Me.DataSource = New MIROVAN.DataAssetEngine.DataSourceConnection(CType(CInt(Me.DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes))
        ' DataSourceConnection is a reference type, because it is compared with Is Nothing, so
        ' OriginalData refers to the same object as DataSource.
        Me.OriginalData = Me.DataSource
        Dim store As DataStore = AppData.DataAssetStore
        Me.FolderSelect1.DataFolders = store.DataSourceFolders
        Me.FolderSelect1.FolderType = DataFolder.FolderTypes.Data_Source_Folder
        ' The folder list is filled before the fields are loaded.
        Me.FolderSelect1.LoadData()
        LoadData()
        ' Modal is True only when the form was opened with ShowDialog, so a form opened with Show
        ' has no OK or Cancel button.
        Me.cmdOK.Visible = Me.Modal
        Me.cmdCancel.Visible = Me.Modal
        Me.HasLoaded = True
        ' Filling txtType in LoadData fires txtType_TextChanged, which sets HasSaved to False;
        ' this line restores True so a freshly loaded form counts as saved.
        Me.HasSaved = True
        isLoading = False
    End Sub

    ''' <summary>
    ''' Shows the data source: its name, type, server or file's folder, database, connection string and notes.
    ''' </summary>
    Private Sub LoadData()
        Me.Text = "Data Source - " & Me.DataSource.DataSourceName
        Me.txtName.Text = Me.DataSource.DataSourceName
        Me.txtDescription.Text = Me.DataSource.Description
        Me.txtReference.Text = Me.DataSource.Reference
        Me.txtNotes.Text = Me.DataSource.Notes
        Me.chkEnabled.Checked = Me.DataSource.DataEnabled
        Me.chkEncryptConnectionString.Checked = Me.DataSource.EncryptConnectionString
        LoadConnectionData()
    End Sub

    ''' <summary>
    ''' The server text comes from the Location of a DataSource built from the type and connection
    ''' string, not from the stored DataServerName, which SaveData overwrites with this text.
    ''' </summary>
    Private Sub LoadConnectionData()
        Me.txtType.Text = Me.DataSource.DataSourceType.ToString()
        Me.txtServerName.Text = New MIROVAN.DataEngine.Core.DataSource(Me.DataSource.DataSourceType, Me.DataSource.ConnectionString).Location
        Me.txtDatabase.Text = Me.DataSource.DatabaseName
        Me.txtConnectionString.Text = Me.DataSource.ConnectionString
    End Sub

    ''' <summary>
    ''' Writes the fields into the data source and keeps it in the data store (a new one is added to
    ''' the store's data sources).
    ''' </summary>
    Private Function SaveData() As Boolean
        isSaving = True
        Me.DataSource.DataSourceName = Me.txtName.Text
        Me.DataSource.Description = Me.txtDescription.Text
        Me.DataSource.Reference = Me.txtReference.Text
        Me.DataSource.Notes = Me.txtNotes.Text
        Me.DataSource.DataEnabled = Me.chkEnabled.Checked
        Me.DataSource.EncryptConnectionString = Me.chkEncryptConnectionString.Checked
        Me.DataSource.DatabaseName = Me.txtDatabase.Text
        Me.DataSource.DataServerName = Me.txtServerName.Text
        ' With no folder chosen, the data source keeps its existing folder GUID.
        If Me.FolderSelect1.FolderSelected Then Me.DataSource.DataFolderGUID = Me.FolderSelect1.SelectedGUID
        Dim store As DataStore = AppData.DataAssetStore
        ' The Contains check means repeated saves add a new connection to the store only once.
        If Not store.DataSources.Contains(Me.DataSource) Then store.DataSources.Add(Me.DataSource)
        ' The result of SaveDataSources becomes HasSaved, so a failed store save keeps the form
        ' marked as unsaved.
        Me.HasSaved = store.SaveDataSources()
        ' IsNew stays True only while no save has succeeded. If IsNew is True and the save fails,
        ' it stays True; once a save succeeds, it becomes False and this line never sets it back.
        Me.IsNew = Me.IsNew AndAlso Not Me.HasSaved
        isSaving = False
        Return Me.HasSaved
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' When SaveData returns False, the window stays open and DialogResult is left unchanged.
        If SaveData() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click, TextSelectToolStripMenuItem.Click
        ' The raw data text: Copy takes its selection, Select All chooses all of it.
        If sender Is TextCopyToolStripMenuItem Then Me.txtDataRawText.Copy() Else Me.txtDataRawText.SelectAll()
    End Sub

    Private Sub TextEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click, RedoToolStripMenuItem.Click, TextCutToolStripMenuItem.Click, PasteToolStripMenuItem.Click
        ' The raw data text: Undo, Redo, Cut and Paste act on its editor's text box.
        MIROVAN.DataAssetDesigner.EditCommands.Run(MIROVAN.DataAssetDesigner.EditCommands.Target(sender, Me), sender)
    End Sub

    Private Sub btnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click
        ' A new data source folder from the folder window, kept in the store and offered in the folder list.
        Using dialog As New frmDataFolder With {.FolderType = DataFolder.FolderTypes.Data_Source_Folder}
            dialog.LoadData()
            ' Cancelling returns before the folder list is reloaded, and Using still disposes the
            ' dialog.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            AppData.DataAssetStore.DataSourceFolders.Add(dialog.DataFolder)
            ' Only folders of the dialog's folder type are saved.
            AppData.DataAssetStore.SaveDataFolders(dialog.FolderType)
        End Using
        ' The list is reloaded after the dialog is disposed so the added folder appears.
        Me.FolderSelect1.LoadData()
    End Sub

    Private Sub btnEditConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditConnection.Click
        ' The connection dialog, on the data source's type and connection string; what it gives
        ' back becomes the data source's type, database and connection string.
        Dim dialog As New MIROVAN.DataConnect.DataConnectDialog
        ' This is the reverse of the enum conversion in Load, again by integer value.
        dialog.DataSourceType = CType(CInt(Me.DataSource.DataSourceType), DataSourceTypes)
        dialog.ConnectionString = Me.DataSource.ConnectionString
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            ' The data source object changes as soon as the dialog returns OK, before any save.
            Me.DataSource.DataSourceType = CType(CInt(dialog.DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes)
            Me.DataSource.ConnectionString = dialog.ConnectionString
            Me.DataSource.DatabaseName = dialog.Database
            ' Refreshes the type, server, database and connection string boxes from the updated
            ' connection.
            LoadConnectionData()
            Me.HasSaved = False
        End If
    End Sub

    ''' <summary>
    ''' A False result that comes without an exception shows no message at all.
    ''' </summary>
    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        If TestConnection() Then MessageBox.Show(Me, "Test Connection Succeeded", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Function TestConnection() As Boolean
        Dim connectionInfo As MIROVAN.DataAssetEngine.DataSourceConnection
        ' The test uses the connection built by ClassToStructure from DataSource, not the text
        ' boxes, so only values already in DataSource, such as those set by the connection dialog,
        ' take part.
        connectionInfo = DataAssetEngine.ClassToStructure.DataSource(Me.DataSource)

        Try
            ' Returns the Connect value of the opened connection.
            Return ConnectionManager.GetInstance().OpenConnection(connectionInfo.Connection).Connect

        Catch ex As Exception

            Dim ERR As New frmError
            ' The first control in each of the three group boxes must be a TextBox, or these casts
            ' throw.
            Dim CAPTION As System.Windows.Forms.TextBox = CType(ERR.GroupBox1.Controls(0), System.Windows.Forms.TextBox)
            Dim MESSAGE As System.Windows.Forms.TextBox = CType(ERR.GroupBox2.Controls(0), System.Windows.Forms.TextBox)
            Dim DETAILS As System.Windows.Forms.TextBox = CType(ERR.GroupBox3.Controls(0), System.Windows.Forms.TextBox)

            CAPTION.Text = "Data Connection Test Failed"
            MESSAGE.Text = "There was an error connecting to the Data Source using the Connection String"
            ' The details show the exception message, its stack trace and the connection string
            ' tested, each separated by a blank line.
            DETAILS.Text = ex.Message & ControlChars.CrLf & ControlChars.CrLf & ex.StackTrace & ControlChars.CrLf & ControlChars.CrLf & "The Connection String is: " & connectionInfo.Connection

            ERR.ShowDialog(Me)
            ' Returning False means btnTestConnection_Click shows no success message after the
            ' error window closes.
            Return False

        End Try
    End Function

End Class
