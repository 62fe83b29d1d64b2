' Shows a caller-supplied FeedStore in a property grid and lets the user pick the folder it is
' stored in. The caller must set Settings and FeedStore before the form is shown, because Load and
' the buttons read both. Load fills in resource texts, tooltips, the grid and the path box. The
' buttons can load the store through LoadItems, clear and save it, or choose a folder that is
' written to both PathName and FeedStore.PathName. Every grid edit saves the store at once, so OK
' and Cancel only close the form.
Imports MIROVAN.RSSFeedEngine

Public Class frmFeedStore

    ''' <summary>
    ''' The chosen folder, kept next to FeedStore.PathName; only the folder button copies it into
    ''' the store.
    ''' </summary>
    Private m_PathName As String
    Private m_Settings As MIROVAN.IndigoDQM.Configuration.Settings
    Private m_FeedStore As FeedStore

    Public Property PathName() As String
        Get
            Return m_PathName
        End Get
        Set(ByVal Value As String)
            m_PathName = Value
        End Set
    End Property

    Public Property Settings() As MIROVAN.IndigoDQM.Configuration.Settings
        Get
            Return m_Settings
        End Get
        Set(ByVal Value As MIROVAN.IndigoDQM.Configuration.Settings)
            m_Settings = Value
        End Set
    End Property

    Public Property FeedStore() As FeedStore
        Get
            Return m_FeedStore
        End Get
        Set(ByVal Value As FeedStore)
            m_FeedStore = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is saved here: grid edits and clearing have already saved the store, which is why OK
    ''' and Cancel behave the same.
    ''' </summary>
    Private Sub mFeedStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mFeedStoreCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mFeedStoreOpenFeedStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim loader As New MIROVAN.IndigoDQM.LoadItems
            ' LoadItems fills the store object passed in. Reassigning the same object to
            ' SelectedObject makes the grid show the loaded values.
            loader.LoadFeedStore(Me.FeedStore)
            Me.RSSFeedStorePropertyGrid.SelectedObject = Me.FeedStore

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mFeedStoreClearLocalFeedStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLocal.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clear is followed by Save so the emptied store is written out, not just emptied in
            ' memory.
            Me.FeedStore.Clear()
            Me.FeedStore.Save()
            Me.RSSFeedStorePropertyGrid.SelectedObject = Me.FeedStore

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mFeedStoreSelectFeedStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathName.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim lastFolder As String
            ' If UseLastFolder is True, the dialog opens at Settings.General.LastFolder; otherwise
            ' it opens at the application's own folder.
            If Me.Settings.General.UseLastFolder = True Then
                lastFolder = Me.Settings.General.LastFolder
            Else
                lastFolder = My.Application.Info.DirectoryPath
            End If

            Dim dialog As New FolderBrowserDialog
            dialog.SelectedPath = lastFolder
            dialog.Description = "Select a folder to save your feeds and items."

            ' Any result other than Cancel counts as accepted.
            If (Not (dialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel)) Then
                Me.PathName = dialog.SelectedPath
                Me.txtPathName.Text = Me.PathName

                ' Copies the folder into the store so the store and the form hold the same path;
                ' Settings.General.LastFolder is left unchanged.
                Me.FeedStore.PathName = Me.PathName

            End If

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub mFeedStoreTextField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the form's PathName follows the typed text; FeedStore.PathName is not updated
            ' here.
            Me.PathName = Me.txtPathName.Text
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mFeedStoreBrowseFeedStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim browser As New FileBrowser

            browser.CommonDialogOpen = Me.CommonDialogOpen
            browser.Settings = Me.Settings


            browser.Filter = "Feed store files (*.xml) |*.xml"
            browser.DefaultExt = "xml"
            browser.InitializeDirectory = False

            ' The Browse result is used only when it is not Nothing; both the text box and
            ' PathName then take it.
            If (Not (browser.Browse Is Nothing)) Then
                Me.txtPathName.Text = browser.Browse
                Me.PathName = browser.Browse
            End If

        Catch
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub SetResources()
        ' The base name must match this form's embedded resources, or the lookups below find no
        ' strings.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager("MIROVAN.IndigoDQM.frmFeedStore", System.Reflection.Assembly.GetExecutingAssembly)
        Me.CommonDialogOpen.Title = resources.GetString("CommonDialogOpen.Title")
        Me.Text = resources.GetString("$this.Text")
    End Sub

    Private Sub SetTooltips()
        ' The texts are the form's resources; the settings' ToolTips says whether they show.
        Dim resources As New System.Resources.ResourceManager("MIROVAN.IndigoDQM.frmFeedStore", System.Reflection.Assembly.GetExecutingAssembly)
        ' Only an explicit TriState.False turns tooltips off, so TriState.UseDefault shows them.
        Me.ToolTip1.Active = Me.Settings.ToolTips <> TriState.False
        Me.ToolTip1.SetToolTip(Me.cmdCancel, resources.GetString("Tooltips.CloseWindow"))
        ' OK gets the same close tooltip as Cancel because both simply close the form.
        Me.ToolTip1.SetToolTip(Me.cmdOK, resources.GetString("Tooltips.CloseWindow"))
        Me.ToolTip1.SetToolTip(Me.btnPathName, resources.GetString("Tooltips.BrowseFeedStoreFolder"))
        Me.ToolTip1.SetToolTip(Me.txtPathName, resources.GetString("Tooltips.FeedStoreFolder"))

    End Sub

    Private Sub SetPropertyGrid()
        Me.RSSFeedStorePropertyGrid.SelectedObject = Me.FeedStore
    End Sub

    Private Sub SetCategory()
        ' Sets the label column to a third of the grid's width.
        Me.RSSFeedStorePropertyGrid.SetFixedGroupLabelColumnWidth(1.0 / 3.0)
    End Sub

    Private Sub SetPathName()
        ' Shows the saved last folder whether or not UseLastFolder is set.
        Me.txtPathName.Text = Me.Settings.General.LastFolder
    End Sub

    Private Sub frmFeedStore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The steps run in this order inside one Try; an exception skips the remaining steps,
            ' and Finally still restores the cursor.
            Me.SetResources()
            Me.SetTooltips()
            Me.SetCategory()

            Me.SetPropertyGrid()
            Me.SetPathName()


        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub RSSFeedStorePropertyGrid_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles RSSFeedStorePropertyGrid.PropertyValueChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each single property change writes the whole store. If saving fails, the error is
            ' shown, but the new value stays on the object.
            Me.FeedStore.Save()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
