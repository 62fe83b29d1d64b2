' A Windows Forms window that lists the items of a backup package for one data source, lets the
' user check which to include, and runs a backup or restore of them on a BackgroundWorker. Loading
' goes from LoadData to SetBackupPackage to PopulateList, building a BackupPackage around a
' DataSourceConnection that the caller either sets or that is derived from DataStore. A run starts
' in Execute, which copies the check boxes into the package through GetBackupPackage and opens the
' progress window in OnExecuting. DoWork then calls Backup or Restore, item messages come back
' through ProgressChanged, and OnExecuted records who ran it and when, on both the connection and
' DataStore. The isRestoring and IsExecuting flags are the shared state: one picks the kind of
' run, the other blocks a second run while the first is busy. Menus also print the list, save or
' print the message log, and reopen earlier packages through a recent-files list.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Reflection.Assembly

Imports System.Threading

Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core

Imports MIROVAN.DataEngine.Configuration
Imports MIROVAN.DataEngine.AssembliesCore
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataConnect.Extensions
Imports MIROVAN.DataConnect

Imports MIROVAN.EnhControls

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Runtime.InteropServices

#If (TARGET_DB = "ORACLE_CLIENT_9i") Then
Imports System.Data.OracleClient
#End If

''' <summary>
''' Main form for the data source backup application.
''' </summary>
<LicenseProvider(GetType(Licensed))> _
Public Class DataSourceBackupForm : Implements MIROVAN.UtilityLibrary.IMRUClient

#Region " Private Fields "

    ''' <summary>
    ''' Created on the first call of RecentFiles rather than in the constructor, so the saved recent
    ''' list is read only when it is first needed.
    ''' </summary>
    Private mruFileManager As MIROVAN.UtilityLibrary.MRUFileManager
    Private docToPrint As PrintDocument
    Private printSettings As PrinterSettings
    ' warn on deletions
    Private warnOnDeletions As Boolean
    Private ignoreChanges As Boolean
    ' set the last selected row
    Private lastSelectedRow As String
    ' check if the MRU file list is empty or not
    Private mruListEmpty As Boolean
    Private isLoaded As Boolean
    Private isFirstLoad As Boolean = True
    Private appDataDir As String

    Private WithEvents BackupEventSink As EventSink
    ''' <summary>
    ''' Set when a run starts; OnExecuted subtracts it from the current time to log how long the run
    ''' took.
    ''' </summary>
    Private startTime As DateTime
    ''' <summary>
    ''' True from OnExecuting until OnExecuted. Execute_Click and RestoreDataSource_Click check it,
    ''' so RunWorkerAsync is not called on a worker that is still busy, which the BackgroundWorker
    ''' would reject with an InvalidOperationException.
    ''' </summary>
    Private isExecutingValue As Boolean

    ''' <summary>
    ''' Number of checked list items, taken in GetBackupPackage just before a run; it sets the total
    ''' shown by the progress window.
    ''' </summary>
    Private checkedCountValue As Integer
    ''' <summary>
    ''' Counts ProgressChanged reports in the current run and is reset to zero in OnExecuting.
    ''' </summary>
    Private executedCount As Integer
    ''' <summary>
    ''' Chooses restore over backup for the next run only. RestoreDataSource_Click sets it and
    ''' OnExecuted clears it, so a plain Execute always backs up.
    ''' </summary>
    Private isRestoring As Boolean
    Private hasExecutedValue As Boolean
    Private dataRawValue As String

    Private dataSourceConnectionValue As MIROVAN.DataAssetEngine.DataSourceConnection
    Private dataStoreValue As MIROVAN.DataConnect.Core.DataStoreConnection
    Private dataStoreFactoryValue As MIROVAN.DataConnect.Core.DataStoreFactory

    ''' <summary>
    ''' Declared WithEvents so its CancelExecute event reaches Stop_Click; OnExecuting creates a new
    ''' window for each run.
    ''' </summary>
    Public WithEvents ExecutionProgress As frmExecutionProgress

    ''' <summary>
    ''' Declared WithEvents so ItemExecuted, raised while Backup or Restore runs, becomes a worker
    ''' progress report.
    ''' </summary>
    Public WithEvents BackupPackage As BackupPackage

    Private settingsValue As MIROVAN.DataAssetEngine.Configuration.Settings

#End Region

    ''' <summary>
    ''' The shared constructor runs once, before the type is first used. LicenseManager.Validate
    ''' throws a LicenseException when no valid license is granted, so without one the form cannot
    ''' be created at all.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataSourceBackupForm))
    End Sub

#Region " Public Properties "

    Public Property IsExecuting() As Boolean
        Get
            Return isExecutingValue
        End Get
        Set(ByVal Value As Boolean)
            isExecutingValue = Value
        End Set
    End Property

    Public Property CheckedCount() As Integer
        Get
            Return checkedCountValue
        End Get
        Set(ByVal Value As Integer)
            checkedCountValue = Value
        End Set
    End Property

    Public Property HasExecuted() As Boolean
        Get
            Return hasExecutedValue
        End Get
        Set(ByVal Value As Boolean)
            hasExecutedValue = Value
        End Set
    End Property

    Public Property DataRaw() As String
        Get
            Return dataRawValue
        End Get
        Set(ByVal Value As String)
            dataRawValue = Value
        End Set
    End Property

    Public Property DataSourceConnection As MIROVAN.DataAssetEngine.DataSourceConnection
        Get
            Return dataSourceConnectionValue
        End Get

        Set
            dataSourceConnectionValue = Value
        End Set
    End Property

    Public Property DataStore As MIROVAN.DataConnect.Core.DataStoreConnection
        Get
            Return dataStoreValue
        End Get

        Set
            dataStoreValue = Value
        End Set
    End Property

    Public Property DataStoreFactory As MIROVAN.DataConnect.Core.DataStoreFactory
        Get
            Return dataStoreFactoryValue
        End Get

        Set
            dataStoreFactoryValue = Value
        End Set
    End Property

    Public Property Settings() As MIROVAN.DataAssetEngine.Configuration.Settings
        Get
            Return settingsValue
        End Get
        Set(ByVal Value As MIROVAN.DataAssetEngine.Configuration.Settings)
            settingsValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Raised at the end of every run, whether it succeeded or failed, after the buttons and flags
    ''' have been reset.
    ''' </summary>
    Public Event ExecuteUpdated(ByVal sender As Object, ByVal e As WindowsFormsUpdatedEventArgs)

#End Region

#Region "Check Changed"

    ''' <summary>
    ''' Always reports a change, whatever the form's state.
    ''' </summary>
    Public Function CheckChanged() As Boolean
        Return True
    End Function

#End Region

    Public ReadOnly Property DataEncryption() As MIROVAN.UtilityLibrary.DataEncryption
        Get
        End Get
    End Property


    Public Property IsDirty() As Boolean
        Get
        End Get
        Set
        End Set
    End Property

#Region "Load Schema"

    ''' <summary>
    ''' Load the metadata for this package.
    ''' </summary>
    ''' <remarks>
    ''' Do not cover this over with some lazy-evaluated property or do it in the
    ''' constructor. The client decides when to actually load the metadata. For
    ''' a form, it will be in the OnLoad override procedure.
    ''' </remarks>
    Public Sub LoadSchema()
    End Sub

#End Region


#Region "Text Editing Operations"

    ''' <summary>
    ''' Select All checks every row of the list rather than selecting text; these checks decide
    ''' which items GetBackupPackage marks as included.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click, ListContextMenuSelectAll.Click
        Me.lsvItems.CheckListItems(True)
    End Sub

    Private Sub ClearSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListContextMenuClear.Click, ClearSelectionToolStripMenuItem.Click
        Me.lsvItems.CheckListItems(False)
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Me.lsvItems.CheckListItems(Me.chkSelectAll.Checked)
    End Sub

#End Region

#Region "Calculate Sizes"

    Public Sub CalculateSizes()
        ' Each item's rows and size, and the total of the checked ones.
        Dim total As Long = 0
        ' A failure on one item ends the loop. Rows handled before it keep their new values, and
        ' the total covers only the checked items reached so far.
        Try
            For Each item As ListViewItem In Me.lsvItems.Items
                GetControlSizes(DirectCast(item.Tag, BackupItem), item)
                If item.Checked Then total += DirectCast(item.Tag, BackupItem).DataSize
            Next
        Catch ex As Exception
            AppendLog("Error: " & ex.Message)
        End Try
        ' N0 groups digits and shows no decimals. For example, checked items of 1000 and 2500
        ' bytes next to an unchecked one of 400 give 3,500 bytes, using the culture's group
        ' separator.
        Me.txtDataLength.Text = total.ToString("N0") & " bytes"
    End Sub

    Private Sub GetControlSizes(ByVal op As BackupItem, ByVal item As ListViewItem)
        Dim table As DataTable = Me.BackupPackage.GetItemData(op)
        ' When GetItemData returns no table, the row count is passed as -1, which blanks the Rows
        ' cell. Otherwise the table's row count is shown. The size comes from the item's DataSize
        ' in both cases.
        If table Is Nothing Then
            UpdateFolderSizes(-1, op.DataSize, item)
        Else
            UpdateFileSizes(table, item)
        End If
    End Sub

    Private Sub UpdateFolderSizes(ByVal objectSize As Integer, ByVal datasize As Long, ByVal item As ListViewItem)
        ' Columns: Name, Type, Rows, Size, File.
        ' A file has no rows (-1).
        item.SubItems(2).Text = If(objectSize >= 0, objectSize.ToString(), "")
        ' Indexes 2 and 3 follow the column order set in PopulateColumns, where index 0 is the
        ' item's own text. Reordering those columns means changing these indexes as well.
        item.SubItems(3).Text = datasize.ToString("N0")
    End Sub

    Private Sub UpdateFileSizes(ByVal schema As DataTable, ByVal item As ListViewItem)
        ' Only the row count comes from the table; the size still comes from the item's own
        ' DataSize.
        UpdateFolderSizes(schema.Rows.Count, DirectCast(item.Tag, BackupItem).DataSize, item)
    End Sub

#End Region

#Region "On Runtime Exception"

#Region "On Executing"

    Private Sub OnExecuting(ByVal sender As Object, ByVal e As EventArgs)
        ' The timer is used to control the start of execution and is employed
        ' because there could be some delay in the response for the execution
        ' (e.g., call to a remote service)
        Me.IsExecuting = True
        Me.startTime = DateTime.Now
        Me.executedCount = 0
        ' Clears a stop left over from an earlier run so it does not carry into this one.
        ' OnExecuted reads the same flag to add "(stopped)" to the log line.
        If Not Me.BackupPackage Is Nothing Then Me.BackupPackage.Cancelled = False
        ' Must be True before BackupPackage_ItemExecuted calls ReportProgress, or the
        ' BackgroundWorker throws an InvalidOperationException.
        Me.BackgroundWorker1.WorkerReportsProgress = True
        ' Math.Max keeps the total at 1 or more. With no items checked the window gets 1 instead
        ' of 0; with 7 checked it gets 7.
        Me.ExecutionProgress = New frmExecutionProgress With {.TotalItems = Math.Max(Me.CheckedCount, 1), .ItemCaption = "Items"}
        Me.ExecutionProgress.ProgressTitle.Text = If(Me.isRestoring, "Restore ", "Backup ") & Me.txtBackupName.Text
        Me.ExecutionProgress.Initialize()
        ' Show(Me) makes this form the owner, so the progress window stays in front of it without
        ' blocking it the way a modal dialog would.
        Me.ExecutionProgress.Show(Me)
        AppendLog(If(Me.isRestoring, "Restore of ", "Backup of ") & Me.txtBackupName.Text & If(Me.isRestoring, " from ", " to ") & Me.txtBackupLocation.Text & " started")
    End Sub

#End Region

#Region "On Executed"

    Private Sub OnExecuted(ByVal sender As Object, ByVal e As EventArgs)
        ' The timer is used to control the end of execution and is employed
        ' because there is a delay in the response of the thread cancelation.
        Dim result As RunWorkerCompletedEventArgs = DirectCast(e, RunWorkerCompletedEventArgs)
        ' Runs for success and failure alike. The window is discarded here because OnExecuting
        ' builds a new one for the next run.
        Me.ExecutionProgress.StopTimer()
        Me.ExecutionProgress.Close()
        ' result.Error holds any exception thrown in DoWork, including the one thrown when no
        ' package is loaded. In that case the connection keeps its earlier backup and restore
        ' details.
        If result.Error IsNot Nothing Then
            AppendLog("Error: " & result.Error.Message)
            Me.ToolStripStatusLabel1.Text = "Failed"
        Else
            Dim connection As MIROVAN.DataAssetEngine.DataSourceConnection = Me.DataSourceConnection
            ' A restore updates only the restore fields and a backup only the backup fields. Both
            ' sets are then copied to DataStore, so it carries the latest value of each.
            If Me.isRestoring Then
                connection.LastRestoreBy = Environment.UserName
                connection.LastRestoreDate = DateTime.Now
                connection.RestoreLocation = Me.txtBackupLocation.Text
            Else
                connection.BackupName = Me.txtBackupName.Text
                connection.BackupLocation = Me.txtBackupLocation.Text
                connection.LastBackupBy = Environment.UserName
                connection.LastBackupDate = DateTime.Now
            End If
            ' DataStore is present only when the caller has set it; without it, the new details
            ' stay on the connection alone.
            If Not Me.DataStore Is Nothing Then
                Me.DataStore.BackupName = connection.BackupName
                Me.DataStore.BackupLocation = connection.BackupLocation
                Me.DataStore.BackupCompressed = connection.BackupCompressed
                Me.DataStore.LastBackupBy = connection.LastBackupBy
                Me.DataStore.LastBackupDate = connection.LastBackupDate
                Me.DataStore.LastRestoreBy = connection.LastRestoreBy
                Me.DataStore.LastRestoreDate = connection.LastRestoreDate
            End If
            Me.HasExecuted = True
            Me.txtLastBackupBy.Text = connection.LastBackupBy
            ' Date.MinValue is shown as an empty box rather than as a date, the same rule
            ' SetBackupPackage applies.
            Me.txtLastBackupDate.Text = If(connection.LastBackupDate = Date.MinValue, "", connection.LastBackupDate.ToString())
            ' result.Result is the value that Restore or Backup returned in DoWork, joined here as
            ' text. The elapsed time prints as a TimeSpan, for example 00:01:05.1234567 for a run
            ' of just over a minute.
            AppendLog(result.Result & If(Me.isRestoring, " items restored", " items backed up") & If(Me.BackupPackage.Cancelled, " (stopped)", "") & " in " & (DateTime.Now - Me.startTime).ToString())
            Me.ToolStripStatusLabel1.Text = "Done"
        End If
        ' These resets undo what Execute changed and run after both failure and success.
        ' IsExecuting goes False last, so a new run can start only once everything else is back in
        ' place.
        Me.DataToolStripMenuStop.Enabled = False
        Me.DataToolStripMenuExecute.Enabled = True
        Me.ToolStripProgressBar1.Visible = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.isRestoring = False
        Me.IsExecuting = False
        RaiseEvent ExecuteUpdated(Me, New WindowsFormsUpdatedEventArgs)
    End Sub

    Private Sub AppendLog(ByVal message As String)
        ' "T" is the culture's long time pattern. Each message becomes one line of the log box,
        ' which the Copy, Save and Print commands in LogText_Click read as a whole.
        Me.txtMessageLog.Text &= DateTime.Now.ToString("T") & " " & message & vbCrLf
    End Sub

#End Region

#End Region


#Region "Data Binding Operations"

#Region "Load Data"

    Public Sub LoadData()
        ' The data store is backed up through a connection of its own type and connection string.
        If Me.DataSourceConnection Is Nothing AndAlso Not Me.DataStore Is Nothing Then
            ' Converting through CInt and then CType maps one data source type enum onto the other
            ' by numeric value, so both enums must give each type the same number. The connection
            ' is built only when none exists, so later calls of LoadData keep it and read nothing
            ' new from DataStore.
            Me.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(CType(CInt(Me.DataStore.DataSourceType), MIROVAN.DataEngine.Core.DataSourceTypes), Me.DataStore.ConnectionString) With {
                .DataSourceName = Me.DataStore.Name, .BackupName = Me.DataStore.BackupName, .BackupLocation = Me.DataStore.BackupLocation, .BackupCompressed = Me.DataStore.BackupCompressed,
                .LastBackupBy = Me.DataStore.LastBackupBy, .LastBackupDate = Me.DataStore.LastBackupDate}
        End If
        ' With neither a connection nor a DataStore there is nothing to back up, and the form
        ' stays empty.
        If Me.DataSourceConnection Is Nothing Then Return
        Try
            ' A fresh package is built on every call, so RefreshData rebuilds the list from what
            ' LoadItems returns rather than from the current check boxes.
            SetBackupPackage(New BackupPackage With {.DataSourceConnection = Me.DataSourceConnection})
            Me.ToolStripStatusLabel1.Text = "Ready"
        Catch ex As Exception
            AppendLog("Error: " & ex.Message)
            Me.ToolStripStatusLabel1.Text = "Failed"
        End Try
        ' Set after the try block, so it becomes True even when the package fails to load.
        isLoaded = True
    End Sub

    Public Sub RefreshData()
        LoadData()
    End Sub

    Private Sub DataSourceBackupForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Columns come first because PopulateList adds four sub-items to each row to match the
        ' Type, Rows, Size and File columns.
        PopulateColumns()
        LoadData()
    End Sub

    Private Sub RefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripButton.Click, ListContextMenuRefresh.Click, _mnuView_15.Click
        RefreshData()
    End Sub

#End Region

#Region "Populate List"

    Private Sub PopulateList()
        Me.lsvItems.ClearEvents()
        For Each op As BackupItem In Me.BackupPackage.Items
            Dim item As New EnhListViewCheckBoxItem With {.Text = op.DataName, .Tag = op}
            ' The four sub-item texts follow the column order. A row count of 0 or less is shown
            ' as a blank cell.
            For Each text As String In {op.DataType.ToString(), If(op.RowCount > 0, op.RowCount.ToString(), ""), op.DataSize.ToString("N0"), op.DataFile}
                item.SubItems.Add(New EnhListViewSubItem With {.Text = text})
            Next
            Me.lsvItems.Items.Add(item)
            ' The check is set only after the item is in the list, taken from the item's Included
            ' flag; GetBackupPackage later copies it back the other way.
            item.Checked = op.Included
        Next
        Me.lsvItems.RefreshStatus()
    End Sub

    Private Sub SetBackupPackage(ByVal value As BackupPackage)
        Me.BackupPackage = value
        Dim connection As MIROVAN.DataAssetEngine.DataSourceConnection = value.DataSourceConnection
        Dim source As New DataSource(connection.DataSourceType, connection.ConnectionString)
        Me.txtServerName.Text = source.Location
        Me.txtDatabase.Text = source.Name
        Me.txtType.Text = connection.DataSourceType.ToString()
        ' If with two arguments returns the first unless it is Nothing. So the name falls back
        ' from the stored backup name to GetDataName and then to the database name, and an empty
        ' string from GetDataName is kept as it is.
        Me.txtBackupName.Text = If(String.IsNullOrEmpty(connection.BackupName), If(connection.GetDataName(), source.Name), connection.BackupName)
        ' The default location is a folder named after the backup under Documents\Backups, for
        ' example Documents\Backups\Sales for a backup named Sales. It reads txtBackupName, so
        ' that box must be filled first.
        Me.txtBackupLocation.Text = If(String.IsNullOrEmpty(connection.BackupLocation), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Backups", Me.txtBackupName.Text), connection.BackupLocation)
        Me.txtLastBackupBy.Text = connection.LastBackupBy
        Me.txtLastBackupDate.Text = If(connection.LastBackupDate = Date.MinValue, "", connection.LastBackupDate.ToString())
        Me.chkCompressedBackup.Checked = connection.BackupCompressed
        ' Items are loaded only after the package is stored in BackupPackage, and the list is
        ' built from them once they exist.
        value.LoadItems()
        PopulateList()
    End Sub

    Private Sub PopulateColumns()
        Me.lsvItems.Columns.Clear()
        For Each column As String In {"Name", "Type", "Rows", "Size", "File"}
            ' Each of the five columns starts 100 pixels wide, left-aligned.
            Me.lsvItems.Columns.Add(column, 100, HorizontalAlignment.Left)
        Next
        Me.lsvItems.LoadColumns()   ' unbound column mode

    End Sub

#End Region

#End Region

#Region "Execute Backup"

#Region "Execute Handler"

    ''' <summary>
    ''' GetBackupPackage runs first so that the Included flags, the compression flag and
    ''' CheckedCount are current before OnExecuting sizes the progress window and the worker starts.
    ''' </summary>
    Public Sub Execute()
        GetBackupPackage()
        OnExecuting(Me, EventArgs.Empty)
        Me.DataToolStripMenuStop.Enabled = True
        Me.DataToolStripMenuExecute.Enabled = False

        Me.ToolStripProgressBar1.Visible = True
        Me.ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 100

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The location is read here on the UI thread and reaches DoWork as e.Argument, so the
        ' worker thread does not read the text box.
        Me.BackgroundWorker1.RunWorkerAsync(Me.txtBackupLocation.Text)

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. Its return value goes into e.Result and any exception into the
    ''' completed event's Error, and OnExecuted reads both.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        If Not Me.BackupPackage Is Nothing Then
            ' The run uses the package's own connection, which GetBackupPackage has just given the
            ' current compression setting.
            Me.DataSourceConnection = Me.BackupPackage.DataSourceConnection

            Me.BackupPackage.Directory = CStr(e.Argument)

            ' 1. Calculate size of backup info
            ' 2. Get the backup items status and set BackupItem.BackupStatus accordingly
            ' 3. Make sure all tables have primary keys (if only identity, add a Unique Constraint)
            ' 4. Create Connection
            ' 5. BackupPackage.Execute(con, false)
            ' 6. Set the backup file path and name in a textbox so user can change and save in a different dir if necessary
            ' 7. Save the package and the file (alter existing or prompt if new)

            ' 8. Check to see if the database exists in either TargetBackup, CurrentBackup or ProfiledSnapShot INI files before deleting anything

            ' 9. Renaming algorithm
            ' (1) first rename everything that needs to be deleted, because it is not added in the selected package
            ' to {FileName}.dbs.bak
            ' (2) rename or create "{FileName}.dbs" and "{FileName}.dbs.bak" where it is necessary, because it is set for backing up and exists already
            ' or exists but is not set for backing up, just renamed to {FileName}.dbs.bak
            ' (3) delete {FileName}.dbs.bak
            If Me.isRestoring Then
                e.Result = Me.BackupPackage.Restore()
            Else
                e.Result = Me.BackupPackage.Backup(Me.DataSourceConnection.BackupCompressed)
            End If
        Else
            ' This exception ends the run as failed; OnExecuted logs its message and sets the
            ' status to Failed.
            Throw New Exception("Backup Package hasn't been loaded.")
        End If

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' The BackgroundWorker raises ProgressChanged on the thread that started it, so the log
        ' and progress window are updated there. Each report counts as one finished item whatever
        ' its percentage, so the third message moves the window to 3 of TotalItems.
        Me.executedCount += 1
        Me.ExecutionProgress.UpdateProgress(CStr(e.UserState), "", Me.executedCount)
        AppendLog(CStr(e.UserState))
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        OnExecuted(sender, e)
    End Sub

    Private Sub BackupPackage_ItemExecuted(ByVal item As BackupItem, ByVal message As String) Handles BackupPackage.ItemExecuted
        ' The percentage is always 0. Only the message matters, and ProgressChanged counts the
        ' reports instead.
        Me.BackgroundWorker1.ReportProgress(0, message)
    End Sub

    Private Sub Execute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click, DataToolStripMenuExecute.Click, ExecuteToolStripMenuRun.Click
        ' Ignored while a run is in progress, so repeated clicks on any of the three commands
        ' start only one run.
        If Not Me.IsExecuting Then Execute()
    End Sub

    Private Sub Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click, DataToolStripMenuStop.Click, ExecutionProgress.CancelExecute
        ' Only sets the package's Cancelled flag. The run still ends through RunWorkerCompleted
        ' and OnExecuted, which marks the log line as stopped.
        If Not Me.BackupPackage Is Nothing Then Me.BackupPackage.Cancelled = True
    End Sub

    Private Sub RestoreDataSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuRestoreDataSource.Click
        If Me.IsExecuting OrElse Me.BackupPackage Is Nothing Then Return
        ' Button2, which is No, is the default, so pressing Enter does not start a restore.
        If MessageBox.Show(Me, "Restore " & Me.txtBackupName.Text & " from " & Me.txtBackupLocation.Text & "? Its data replaces the data of the data source.", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Return
        ' Under Mono the list refreshes while the message box disables the window, and the list's
        ' Refresh leaves it one column.
        PopulateColumns()
        ' Set just before Execute so that OnExecuting, DoWork and OnExecuted all treat this run as
        ' a restore.
        Me.isRestoring = True
        Execute()
    End Sub

    Private Sub Calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        CalculateSizes()
    End Sub

    Private Sub BackupLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupLocation.Click, BackupLocationToolStripButton.Click, mnuToolsItemBackupLocation.Click, btnSetLocation.Click
        ' The dialog opens at the current location, and the box changes only when the user
        ' confirms with OK.
        Using dialog As New FolderBrowserDialog With {.SelectedPath = Me.txtBackupLocation.Text}
            If dialog.ShowDialog(Me) = DialogResult.OK Then Me.txtBackupLocation.Text = dialog.SelectedPath
        End Using
    End Sub

    Private Sub Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ViewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnViewResults.Click
        Me.tabBackup.SelectedTab = Me.tabLog
    End Sub

    ''' <summary>
    ''' Page setup, preview and print of the item list.
    ''' </summary>
    Private Sub PrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePageSetup.Click, mnuFilePreviewReport.Click, mnuFilePrint.Click, PrintToolStripButton.Click
        ' One handler serves all of these commands and picks the action by the control that sent
        ' the event. Page setup and preview each have one sender; print has two.
        If sender Is mnuFilePageSetup Then Me.lsvItems.PageSetup()
        If sender Is mnuFilePreviewReport Then Me.lsvItems.PrintPreview()
        If sender Is mnuFilePrint OrElse sender Is PrintToolStripButton Then Me.lsvItems.Print()
    End Sub

    ''' <summary>
    ''' The log's Copy puts its text on the clipboard; Save (and File > Save Backup Log), Print and
    ''' Preview save or print it as a text report.
    ''' </summary>
    Private Sub LogText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCopyToolStripMenuItem.Click, TextSaveToolStripMenuItem.Click, SaveBackupLogToolStripMenuItem.Click, TextPrintToolStripMenuItem.Click, TextPreviewToolStripMenuItem.Click
        ' An empty log makes every one of these commands do nothing.
        If Me.txtMessageLog.Text = "" Then Return
        ' Copy ends here, without creating a report.
        If sender Is TextCopyToolStripMenuItem Then Clipboard.SetText(Me.txtMessageLog.Text) : Return
        ' The Using block disposes the report after it has printed, previewed or saved the text.
        Using report As New TextReport With {.Text = Me.txtMessageLog.Text}
            If sender Is TextPrintToolStripMenuItem Then
                report.Print()
            ElseIf sender Is TextPreviewToolStripMenuItem Then
                report.PrintPreview()
            Else
                ' Both Save commands reach this branch.
                report.SaveText()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The log's Select chooses all its text.
    ''' </summary>
    Private Sub LogSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSelectToolStripMenuItem.Click
        MIROVAN.DataAssetDesigner.EditCommands.Run(MIROVAN.DataAssetDesigner.EditCommands.Target(sender, Me), sender)
    End Sub

    Private Sub DataEncrypter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsItemDataEncrypter.Click
        MIROVAN.UtilityLibrary.UI.ShowFileEncrypt(Me)
    End Sub

    Private Sub DataDecrypter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsItemDataDecrypter.Click
        MIROVAN.UtilityLibrary.UI.ShowFileDecrypt(Me)
    End Sub

    Private Sub HelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub HelpHardwareID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHardwareID.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub
#End Region

    Private Function GetBackupTempPackage() As String
        Return "Temp\TempBackupPackage.xml"
    End Function

    Private Sub GetBackupPackage()
        Dim package As BackupPackage = Me.BackupPackage

        ' load the execute items
        Dim rowcount As Integer = Me.lsvItems.Items.Count

        Dim item As ListViewItem

        For x As Integer = 0 To rowcount - 1
            ' For Unbound items which contain all the table/file information
            item = Me.lsvItems.Items(x)

            If TypeOf item Is MIROVAN.EnhControls.EnhListViewCheckBoxItem Then
                Dim lvItemCheckBox As EnhListViewCheckBoxItem

                lvItemCheckBox = CType(item, EnhListViewCheckBoxItem)

                ' Both checked and unchecked rows are copied into Included, so the package sees
                ' exactly the current selection. Rows that are not check box items keep their
                ' previous flag.
                DirectCast(lvItemCheckBox.Tag, BackupItem).Included = lvItemCheckBox.Checked
                If lvItemCheckBox.Checked Then

                    For colc As Integer = 1 To lvItemCheckBox.SubItems.Count - 1
                        Dim lvItemSubItem As EnhListViewSubItem
                        lvItemSubItem = lvItemCheckBox.SubItems.Item(colc)

                    Next

                End If

            End If
        Next
        ' The count comes from the list's own check count rather than from the loop above.
        Me.CheckedCount = Me.lsvItems.ItemsCheckedCount()
        ' The compression choice is stored on the package's connection, which DoWork then reads
        ' when it starts the backup.
        If Not package Is Nothing Then package.DataSourceConnection.BackupCompressed = Me.chkCompressedBackup.Checked

    End Sub

    Private Sub ExecuteBackup()
    End Sub

#Region "Save"

    Public Sub SaveData()
        Dim seletedVolume As String = Me.txtBackupLocation.Text
        Dim seletedVolumePathFolder As DirectoryInfo = New DirectoryInfo(seletedVolume)

        Dim selectedDriveInfo As DriveInfo = New DriveInfo(seletedVolumePathFolder.Root.Name)
    End Sub

#End Region

#End Region

#Region "Open BackupPackage"

    Public Sub OpenMRUFile(ByVal FileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        OpenFile(FileName)
    End Sub

    ''' <summary>
    ''' Opens the item list of a backup: its folder becomes the location, and its items the list.
    ''' </summary>
    Public Function OpenFile(ByVal FileName As String) As Boolean
        ' No package exists until LoadData succeeds, so opening a file before then returns False
        ' and changes nothing.
        If Me.BackupPackage Is Nothing Then Return False
        Try
            ' The package is pointed at the folder that holds the chosen file, and Open reads from
            ' that folder.
            Me.BackupPackage.Directory = Path.GetDirectoryName(FileName)
            Me.BackupPackage.Open()
        Catch ex As Exception
            ' On failure the file is not added to the recent list, and the location box and the
            ' item list are left as they were.
            AppendLog("Error: " & ex.Message)
            Return False
        End Try
        RecentFiles().Add(FileName)
        Me.txtBackupLocation.Text = Me.BackupPackage.Directory
        PopulateList()
        Return True
    End Function

    ''' <summary>
    ''' The recent backup packages (kept under the user's registry); Recent lists them, and the one
    ''' chosen opens through OpenMRUFile.
    ''' </summary>
    Private Function RecentFiles() As MIROVAN.UtilityLibrary.MRUFileManager
        ' The manager is built and its saved list loaded once; later calls return the same
        ' instance.
        If Me.mruFileManager Is Nothing Then
            Me.mruFileManager = New MIROVAN.UtilityLibrary.MRUFileManager()
            Me.mruFileManager.Initialize(Me, Nothing, "Software\MIROVAN\DataBackup\Recent")
            Me.mruFileManager.LoadMRU()
        End If
        Return Me.mruFileManager
    End Function

    Private Sub mnuFileRecent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent.Click
        Using form As New MIROVAN.UtilityLibrary.RecentFilesForm With {.MRUFile = RecentFiles()}
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub OpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click, OpenToolStripButton.Click, TextOpenToolStripMenuItem.Click
        ' The first filter matches only files with the exact name PackageFileName; the second
        ' allows any XML file.
        Using dialog As New OpenFileDialog With {.Filter = "Backup Package (" & MIROVAN.DataBackup.BackupPackage.PackageFileName & ")|" & MIROVAN.DataBackup.BackupPackage.PackageFileName & "|XML files (*.xml)|*.xml"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenFile(dialog.FileName)
        End Using
    End Sub

#End Region

End Class
