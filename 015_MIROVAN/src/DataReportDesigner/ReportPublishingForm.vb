' A Windows Forms dialog that lists the report publishes handed to it, lets the user check which
' ones to run, and publishes the checked ones one after another on a BackgroundWorker while a
' timer refreshes the progress bar and status text. A caller sets PublishItems, calls LoadData to
' attach the timer and worker handlers and mark the form loaded, then RefreshScreen to fill the
' list. Execute runs StartPublish, which hands the checked publishes to bwkPublish_DoWork; when
' the worker completes, StopPublish shows each item's last log status. The worker writes
' PublishedCount, PublishCancel, PublishErrors and PublishEx, and the UI thread reads them on each
' tick and at the end.
Namespace DataReportDesigner
Public Class ReportPublishingForm
    '''<summary>
    ''' DataFileStream Variable for passing data through the form
    ''' </summary>
    ''' <remarks></remarks>
    Dim datStream As DataEngine.Core.DataFileStream


    '''<summary>
    '''Internet Transfer Variable for passing data through the form
    ''' </summary>
    ''' <remarks></remarks>
    Dim ftp As DataEngine.Core.InetTransfer

    '''<summary>
    ''' Form Loaded Variable
    ''' </summary>
    ''' <remarks></remarks>
    Dim FormLoaded As Boolean

    '''<summary>
    ''' Cancel Running Variable
    ''' </summary>
    ''' <remarks></remarks>
    Dim CancelRunning As Boolean

    '''<summary>
    '''Data Source Variable
    ''' </summary>
    ''' <remarks></remarks>
    Dim dtsMain As DataEngine.Core.DataSource

    Dim u_Uri As DataURIHelper.DataURIBuilder

    '''<summary>
    ''' Publish Folder Variable
    ''' </summary>
    ''' <remarks></remarks>
    Dim PublishFolderPath As String

    '''<summary>
    ''' Publish Items Variable
    ''' </summary>
    ''' <remarks></remarks>
    Dim PublishItemsList As ListView.ListViewItemCollection

    ''' <summary>
    ''' Set by the worker when any publish log ends in Error status, cleared by StartPublish, and
    ''' read by StopPublish to build PublishOK and the final status text.
    ''' </summary>
    Dim m_PublishError As Boolean = False
    ''' <summary>
    ''' True from StartPublish until StopPublish; blocks a second start and decides whether
    ''' CancelPublish acts.
    ''' </summary>
    Dim IsPublishing As Boolean = False
    Dim blnPublishOK As Boolean = False
    ''' <summary>
    ''' Polled by the worker before each publish, so a cancel lets the running publish finish and
    ''' skips the rest.
    ''' </summary>
    Dim blnPublishCancel As Boolean = False
    Dim blnPublishDo As Boolean = False
    ''' <summary>
    ''' Only the most recent failure is kept, because each failing publish overwrites it.
    ''' </summary>
    Dim m_PublishEx As Exception

    Dim wasError As Boolean = False
    ''' <summary>
    ''' Counts finished publishes, failed ones included; the worker increments it and the timer
    ''' reads it.
    ''' </summary>
    Dim PublishedCount As Integer

    Dim m_PublishFile As DataReportEngine.PublishFile
    Dim m_PublishGUID As String
    Dim m_PublishVersion As String
    Dim m_PublishSelect As Boolean

    Public Overloads Property DataSource() As DataEngine.Core.DataSource
        Get
            Return Me.dtsMain
        End Get
        Set(ByVal value As DataEngine.Core.DataSource)
            Me.dtsMain = value
        End Set
    End Property

    Public Overloads Property DataURI() As DataURIHelper.DataURIBuilder
        Get
            Return Me.u_Uri
        End Get
        Set(ByVal value As DataURIHelper.DataURIBuilder)
            Me.u_Uri = value
        End Set
    End Property

    Public Overloads Property PublishFolder() As String
        Get
            Return Me.PublishFolderPath
        End Get
        Set(ByVal value As String)
            Me.PublishFolderPath = value
        End Set
    End Property

    Public Overloads Property PublishItems() As ListView.ListViewItemCollection
        Get
            Return Me.PublishItemsList
        End Get
        Set(ByVal value As ListView.ListViewItemCollection)
            Me.PublishItemsList = value
        End Set
    End Property

    Public Overloads Property PublishErrors As Boolean
        Get
            Return Me.m_PublishError
        End Get
        Set(ByVal value As Boolean)
            Me.m_PublishError = value
        End Set
    End Property

    ''' <summary>
    ''' Another name for PublishErrors; both read and write the same m_PublishError field.
    ''' </summary>
    Public Overloads Property PublishError As Boolean
        Get
            Return Me.PublishErrors
        End Get
        Set(ByVal value As Boolean)
            Me.PublishErrors = value
        End Set
    End Property

    Public Overloads Property PublishCancel As Boolean
        Get
            Return Me.blnPublishCancel
        End Get
        Set(ByVal value As Boolean)
            Me.blnPublishCancel = value
        End Set
    End Property

    Public Overloads Property PublishDo As Boolean
        Get
            Return Me.blnPublishDo
        End Get
        Set(ByVal value As Boolean)
            Me.blnPublishDo = value
        End Set
    End Property

    Public Overloads Property PublishOK As Boolean
        Get
            Return Me.blnPublishOK
        End Get
        Set(ByVal value As Boolean)
            Me.blnPublishOK = value
        End Set
    End Property

    Public Overloads Property PublishEx As Exception
        Get
            Return Me.m_PublishEx
        End Get
        Set(ByVal value As Exception)
            Me.m_PublishEx = value
        End Set
    End Property

    Public Overloads Property Publishing As Boolean
        Get
            Return Me.IsPublishing
        End Get
        Set(ByVal value As Boolean)
            Me.IsPublishing = value
        End Set
    End Property

    Public Overloads Property PublishFile As DataReportEngine.PublishFile
        Get
            Return Me.m_PublishFile
        End Get
        Set(ByVal value As DataReportEngine.PublishFile)
            Me.m_PublishFile = value
        End Set
    End Property

    Public Overloads Property PublishGUID As String
        Get
            Return Me.m_PublishGUID
        End Get
        Set(ByVal value As String)
            Me.m_PublishGUID = value
        End Set
    End Property

    Public Overloads Property PublishVersion As String
        Get
            Return Me.m_PublishVersion
        End Get
        Set(ByVal value As String)
            Me.m_PublishVersion = value
        End Set
    End Property

    Public Overloads Property PublishSelect As Boolean
        Get
            Return Me.m_PublishSelect
        End Get
        Set(ByVal value As Boolean)
            Me.m_PublishSelect = value
        End Set
    End Property

    ''' <summary>
    ''' Detaches the handlers attached in LoadData, so the timer and worker stop calling into this
    ''' form once it has closed.
    ''' </summary>
    Private Sub ReportPublishingForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        RemoveHandler tmrUpdate.Tick, AddressOf Me.tmrUpdate_Tick
        RemoveHandler bwkPublish.DoWork, AddressOf Me.bwkPublish_DoWork
        RemoveHandler bwkPublish.RunWorkerCompleted, AddressOf Me.bwkPublish_RunWorkerCompleted
    End Sub

    Private Sub ReportPublishingForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        tmrUpdate.Enabled = False
    End Sub

    Private Sub ReportPublishingForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub ReportPublishingForm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub ReportPublishingForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Overloads Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.ExportTitle.Select()

    End Sub

    Private Sub ResizeListColumns()

    End Sub

    Private Sub SelectAllItems()
        lsvItems.CheckListItems(True)
    End Sub

    Private Sub ClearAllItems()
        lsvItems.CheckListItems(False)
    End Sub

    ''' <summary>
    ''' The run icon is reset even when nothing is publishing.
    ''' </summary>
    Public Overloads Sub CancelPublish()
        Me.ExecuteToolStripMenuRun.Image = My.Resources.rotate2_16Green

        If (IsPublishing = True) Then
            PublishCancel = True
            CancelRunning = True

            ' Removing the RunWorkerCompleted handler means StopPublish is not run when the worker
            ' ends after a cancel.
            RemoveHandler tmrUpdate.Tick, AddressOf Me.tmrUpdate_Tick
            RemoveHandler bwkPublish.DoWork, AddressOf Me.bwkPublish_DoWork
            RemoveHandler bwkPublish.RunWorkerCompleted, AddressOf Me.bwkPublish_RunWorkerCompleted

            Me.tmrUpdate.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Must run before StartPublish, which ignores clicks until FormLoaded is set; if attaching a
    ''' handler throws, FormLoaded stays False.
    ''' </summary>
    Public Overloads Sub LoadData()
        Try

            AddHandler tmrUpdate.Tick, AddressOf Me.tmrUpdate_Tick
            AddHandler bwkPublish.DoWork, AddressOf Me.bwkPublish_DoWork
            AddHandler bwkPublish.RunWorkerCompleted, AddressOf Me.bwkPublish_RunWorkerCompleted

            ' The timer stays off until StartPublish starts a run.
            tmrUpdate.Enabled = False

        Catch ex As Exception
            ShowError("The publishing window could not be loaded", ex)
            Exit Sub
        End Try

        FormLoaded = True
    End Sub

    Private Sub LoadItems()
        ' The publishes of the list it is given, each checked when its publish is enabled.
        lsvItems.View = View.Details
        ' Columns and items are rebuilt on every call, so a refresh drops status text and takes
        ' checks again from PublishEnabled.
        lsvItems.Columns.Clear()
        lsvItems.Columns.Add("Report", 150)
        lsvItems.Columns.Add("Publish File", 230)
        lsvItems.Columns.Add("Status", 130)
        lsvItems.Items.Clear()
        ' With no list given, the list view stays empty and lblSelectInfo keeps its previous text.
        If PublishItems Is Nothing Then Exit Sub
        For Each source As ListViewItem In PublishItems
            ' Every source item's Tag must hold a ReportPublish, otherwise DirectCast throws.
            Dim publish As ReportPublish = DirectCast(source.Tag, ReportPublish)
            Dim item As ListViewItem = lsvItems.Items.Add(publish.ReportName)
            item.Tag = publish
            ' An empty path is shown when the publish has no file or the file has no Uri.
            item.SubItems.Add(If(publish.PublishFile Is Nothing OrElse publish.PublishFile.Uri Is Nothing, "", publish.PublishFile.Uri.LocalPath))
            ' Status is sub-item 2, which StartPublish and StopPublish write.
            item.SubItems.Add("")
            item.Checked = publish.PublishEnabled
        Next
        lblSelectInfo.Text = String.Format("{0} report publishes", lsvItems.Items.Count)
    End Sub

    Public Overloads Sub RefreshScreen()
        LoadItems()
    End Sub

    Private Sub ExecuteToolStripMenuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExecuteToolStripMenuRun.Click
        btnExecute_Click(sender, e)
    End Sub

    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        StartPublish()
    End Sub

    Private Sub StartPublish()
        ' Each publish keeps its check as Publish Enabled; the checked ones are published on the worker.
        If IsPublishing OrElse Not FormLoaded Then Exit Sub
        Dim checkedPublishes As New List(Of ReportPublish)
        For Each item As ListViewItem In lsvItems.Items
            Dim publish As ReportPublish = DirectCast(item.Tag, ReportPublish)
            ' Writing the check back means a later refresh shows the same checks.
            publish.PublishEnabled = item.Checked
            ' For example, with three items of which two are checked, two show "Waiting" and one
            ' is blank.
            item.SubItems(2).Text = If(item.Checked, "Waiting", "")
            If item.Checked Then checkedPublishes.Add(publish)
        Next
        ' Flags from the previous run are cleared so an old error or cancel does not colour this
        ' one.
        PublishCancel = False
        CancelRunning = False
        PublishErrors = False
        PublishOK = False
        PublishDo = checkedPublishes.Count > 0
        ' With nothing checked it returns before the timer and worker start, leaving IsPublishing
        ' False.
        If Not PublishDo Then ToolStripStatusLabel1.Text = "No report publish is checked." : Exit Sub
        PublishedCount = 0
        ' The bar's range is the checked count, e.g. 2 checked publishes give a Maximum of 2.
        ProgressBar1.Maximum = checkedPublishes.Count
        IsPublishing = True
        btnExecute.Enabled = False
        tmrUpdate.Enabled = True
        ' The worker gets its own list of publishes and never reads lsvItems.
        bwkPublish.RunWorkerAsync(checkedPublishes)
    End Sub

    Private Sub StopPublish()
        ' Each item shows its publish's last run; the store is saved by the publish manager.
        tmrUpdate.Enabled = False
        IsPublishing = False
        btnExecute.Enabled = True
        For Each item As ListViewItem In lsvItems.Items
            Dim publish As ReportPublish = DirectCast(item.Tag, ReportPublish)
            ' The status comes from the publish's newest log entry; a checked item whose publish
            ' has no logs keeps "Waiting".
            If item.Checked AndAlso publish.Logs IsNot Nothing AndAlso publish.Logs.Count > 0 Then item.SubItems(2).Text = publish.Logs(publish.Logs.Count - 1).Status.ToString()
        Next
        ' True only when the run had no error and was not cancelled.
        PublishOK = Not PublishErrors AndAlso Not PublishCancel
        ' For example, three publishes with no errors give "Published 3 of 3."; with a failure the
        ' text ends with that publish's name and log details.
        ToolStripStatusLabel1.Text = String.Format("Published {0} of {1}{2}", PublishedCount, ProgressBar1.Maximum, If(PublishErrors, ", with errors: " & PublishEx.Message, "."))
    End Sub

    Private Sub UpdateProgress()
        ' ProgressBar throws when Value exceeds Maximum, so the count is clamped.
        ProgressBar1.Value = Math.Min(PublishedCount, ProgressBar1.Maximum)
        ' Shows the publish in progress, e.g. after one of three has finished it reads "Publishing
        ' 2 of 3".
        ToolStripStatusLabel1.Text = String.Format("Publishing {0} of {1}", PublishedCount + 1, ProgressBar1.Maximum)
    End Sub

    Private Sub ListContextMenuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListContextMenuSelectAll.Click
        SelectAllItems()
    End Sub

    Private Sub ListContextMenuClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListContextMenuClear.Click
        ClearAllItems()
    End Sub

    Private Sub ToolStripAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem1.Click
        CancelPublish()
    End Sub

    ''' <summary>
    ''' Attached in LoadData rather than with Handles, so it only fires after LoadData has run.
    ''' </summary>
    Private Sub tmrUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateProgress()
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, so StopPublish can update the
    ''' controls.
    ''' </summary>
    Private Sub bwkPublish_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.EventArgs)
        StopPublish()
    End Sub

    Private Sub ListContextMenuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListContextMenuRefresh.Click
        RefreshScreen()
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        ' The check box checks or clears every item at once.
        If chkSelectAll.Checked Then SelectAllItems() Else ClearAllItems()
    End Sub

    Private Sub lsvItems_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs)

    End Sub

    Private Sub lsvItems_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)

    End Sub

    Private Sub lsvItems_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs)

    End Sub

    Private Sub ListContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and publishes in list order, one at a time; cancel is checked only
    ''' between publishes.
    ''' </summary>
    Private Sub bwkPublish_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        For Each publish As ReportPublish In DirectCast(e.Argument, List(Of ReportPublish))
            If PublishCancel Then Exit For
            Dim log As PublishLog = publish.Publish()
            ' Any other status counts as done without marking an error; an error replaces
            ' PublishEx with a message naming the report.
            If log.Status = DataReportEngine.ReportBuildItem.BuildStatuses.Error Then
                PublishErrors = True
                PublishEx = New InvalidOperationException(publish.ReportName & ": " & log.Details)
            End If
            ' Counted whether the publish succeeded or failed, so the progress bar always
            ' advances.
            PublishedCount += 1
        Next
    End Sub
End Class
End Namespace
