Imports MIROVAN.DataConnect
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetDesigner

Public Class frmDataSource

    Private isLoading As Boolean
    Private isChanging As Boolean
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
    ''' Fires on key and mouse release, not TextChanged, so values set from code on these controls
    ''' do not clear HasSaved; only txtDataRawText reacts to TextChanged.
    ''' </summary>
    Private Sub DataChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConnectionString.KeyUp, txtConnectionString.MouseUp,
    txtDescription.KeyUp, txtDescription.MouseUp,
    txtName.KeyUp, txtName.MouseUp,
    txtServerName.KeyUp, txtServerName.MouseUp,
    txtDatabase.KeyUp, txtDatabase.MouseUp,
    chkEncryptConnectionString.KeyUp, chkEncryptConnectionString.MouseUp,
    FolderSelect1.FolderSelected,
    chkDataRawEncrypted.KeyUp, chkDataRawEncrypted.MouseUp,
    txtDataRawText.TextChanged, txtDataRawFile.KeyUp, txtDataRawFile.MouseUp,
    optDataRawFile.KeyUp, optDataRawFile.MouseUp,
    optDataRawText.KeyUp, optDataRawText.MouseUp

        Debug.Print("Changed")
        Me.Cursor = Cursors.Arrow

        Me.HasSaved = False

    End Sub

    ''' <summary>
    ''' Handles TextChanged, so setting txtType from code also clears HasSaved.
    ''' </summary>
    Private Sub txtType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType.TextChanged
        Debug.Print("Changed")
        HasSaved = False

    End Sub

    Private Sub txtReference_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReference.KeyUp, txtReference.MouseUp
        Debug.Print("Changed")
        HasSaved = False
    End Sub

    Private Sub frmDataSource_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any removal error is swallowed so closing never fails here.
        Try
            tabDataSource.TabPages.Remove(tabDetails)
            tabDataSource.TabPages.Remove(tabNotes)
            tabDataSource.TabPages.Remove(tabDataRaw)
        Catch ex As Exception

        End Try
    End Sub

    Private Function TestConnection() As Boolean
        Dim connectionInfo As MIROVAN.DataAssetEngine.DataSourceConnection
        ' Runs outside the Try, so a failure converting DataSource reaches the caller rather than
        ' the error dialog.
        connectionInfo = DataAssetEngine.ClassToStructure.DataSource(Me.DataSource)

        Try
            Return ConnectionManager.GetInstance().OpenConnection(connectionInfo.Connection).Connect

        Catch ex As Exception

            Dim ERR As New frmError
            ' Assumes the first child of each frmError group box is a TextBox; if not, the cast
            ' throws from inside this Catch and reaches the caller.
            Dim CAPTION As System.Windows.Forms.TextBox = CType(ERR.GroupBox1.Controls(0), System.Windows.Forms.TextBox)
            Dim MESSAGE As System.Windows.Forms.TextBox = CType(ERR.GroupBox2.Controls(0), System.Windows.Forms.TextBox)
            Dim DETAILS As System.Windows.Forms.TextBox = CType(ERR.GroupBox3.Controls(0), System.Windows.Forms.TextBox)

            CAPTION.Text = "Data Connection Test Failed"
            MESSAGE.Text = "There was an error connecting to the Data Source using the Connection String"
            DETAILS.Text = ex.Message & ControlChars.CrLf & ControlChars.CrLf & ex.StackTrace & ControlChars.CrLf & ControlChars.CrLf & "The Connection String is: " & connectionInfo.Connection

            ERR.ShowDialog(Me)
            Return False

        End Try
    End Function

End Class
