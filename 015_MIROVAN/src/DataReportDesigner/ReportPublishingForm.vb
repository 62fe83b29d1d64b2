Namespace DataReportDesigner
''' <summary>
''' Dialog that lists report items with checkboxes and publishes the checked ones to PublishFolder
''' on a background worker. Call LoadData once after construction, because each call attaches
''' another copy of the timer and worker handlers.
''' </summary>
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

    Dim m_PublishError As Boolean = False
    Dim IsPublishing As Boolean = False
    Dim blnPublishOK As Boolean = False
    Dim blnPublishCancel As Boolean = False
    Dim blnPublishDo As Boolean = False
    Dim m_PublishEx As Exception

    Dim wasError As Boolean = False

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

    ''' <summary>
    ''' Holds a reference to another ListView's item collection, so items added or removed in that
    ''' list show up here too.
    ''' </summary>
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
    ''' Alias of PublishErrors; both read and write the same m_PublishError field.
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

    Private Sub ReportPublishingForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Handlers attached in LoadData are detached so timer ticks and worker events no longer
        ' reach a closed form. Removing a handler that is not attached does nothing, so this also
        ' runs without error after CancelPublish has already detached them.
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

    End Sub

    Private Sub ClearAllItems()

    End Sub

    ''' <summary>
    ''' Only a running publish is affected, but the Run menu icon is reset on every call.
    ''' </summary>
    Public Overloads Sub CancelPublish()
        Me.ExecuteToolStripMenuRun.Image = My.Resources.rotate2_16Green

        ' Reads the field directly, which is the same value the Publishing property exposes.
        If (IsPublishing = True) Then
            ' Both flags are set before the handlers are removed, so anything that checks them
            ' sees the cancel first.
            PublishCancel = True
            CancelRunning = True

            ' Removing DoWork does not abort a handler that is already running. Once
            ' RunWorkerCompleted is removed, the completion handler does not run for this publish,
            ' so cleanup after a cancel must happen here.
            RemoveHandler tmrUpdate.Tick, AddressOf Me.tmrUpdate_Tick
            RemoveHandler bwkPublish.DoWork, AddressOf Me.bwkPublish_DoWork
            RemoveHandler bwkPublish.RunWorkerCompleted, AddressOf Me.bwkPublish_RunWorkerCompleted

            Me.tmrUpdate.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Wires the timer and worker events without starting either one.
    ''' </summary>
    Public Overloads Sub LoadData()
        Try

            ' These three handlers are the same ones detached in CancelPublish and on Closed, so
            ' add and remove calls must stay paired.
            AddHandler tmrUpdate.Tick, AddressOf Me.tmrUpdate_Tick
            AddHandler bwkPublish.DoWork, AddressOf Me.bwkPublish_DoWork
            AddHandler bwkPublish.RunWorkerCompleted, AddressOf Me.bwkPublish_RunWorkerCompleted

            ' The timer stays off here; attaching its Tick handler alone does not start it.
            tmrUpdate.Enabled = False

        Catch ex As Exception
            ' On failure, any handlers attached before the exception remain attached and
            ' FormLoaded stays False.
            rptDesigner.LogError(ex)
            Exit Sub
        End Try

        ' Reached only when wiring completed without an exception.
        FormLoaded = True
    End Sub

    Private Sub LoadItems()

    End Sub

    Public Overloads Sub RefreshScreen()

    End Sub

    Private Sub ExecuteToolStripMenuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The menu item reuses the button's handler, so both paths share one entry point. The
        ' sender passed on is the menu item, not btnExecute.
        btnExecute_Click(sender, e)
    End Sub

    Private Sub btnExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StartPublish()

    End Sub

    Private Sub StopPublish()

    End Sub

    Private Sub UpdateProgress()

    End Sub

    Private Sub ListContextMenuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListContextMenuClear_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tmrUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub bwkPublish_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListContextMenuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lsvItems_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs)

    End Sub

    Private Sub lsvItems_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)

    End Sub

    Private Sub lsvItems_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs)

    End Sub

    Private Sub ListContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub bwkPublish_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub
End Class
End Namespace
