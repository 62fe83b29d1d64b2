' Drives the data admin window: it loads the data store that AppData holds, shows the store's
' queries, sources, reports, execution plans and outputs in five explorer trees, and opens the
' program's tool windows and editing dialogs from the menus and tool bar. The form's Load runs
' LoadData, which loads the store behind a progress window and then calls RebuildDataTree;
' choosing a node makes its item the current one of its kind and shows it in the property grid.
' The dialogs that add or edit a report, output, plan or folder, or move an item, change the
' store's lists, save the kind they touched and call RefreshData, which rebuilds the trees from
' memory without reloading. Running a plan logs each step and passes its results to
' UpdateDataViews, which fills every results page. The five kinds keep one order across the tab
' pages, trees, root names, folder lists and save method names, so a single folder-type index
' picks the same kind in each.
Imports System.Data.Common

Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.DataAssetControl
Imports MIROVAN.DataAssetEngine.DataFileControl
Imports MIROVAN.DataAssetEngine.DataCASEControl
Imports MIROVAN.DataEnginePro
Imports MIROVAN.DataEnginePro.DataAssetControl

Imports MIROVAN.DataAssetDesigner

Imports MIROVAN.EnhControls
Imports MIROVAN.Common

Imports MIROVAN.IndigoDQM.Configuration
Imports MIROVAN.UtilityLibrary.UITasks

#Region " frmDataAdmin "

Partial Public Class frmDataAdmin
    Inherits System.Windows.Forms.Form

#Region " Controls "

    Friend WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TreeFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportExplorerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator64 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportExplorerXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator66 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator67 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasswordManagementToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolsItemXMLExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDigitalStopwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurityFileEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemWebScrapingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataSheetsEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextCleaner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabDataOutputs As System.Windows.Forms.TabPage
    Friend WithEvents trvDataOutputs As System.Windows.Forms.TreeView
    Friend WithEvents NewDataOutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewDataOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemPDFViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementFilePackage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemUtilityTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator69 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents RSSFeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator71 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolsItemDataStoreSource As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolsItemDataStores As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NewMDBDataStoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " Member Variables "

#Region " Primary Data Engine Objects "

    Private WithEvents mobjDataCommandQuery As DataCommandQuery
    Private WithEvents mobjDataExecutionPlan As DataExecutionPlan

    Private WithEvents DataProcessing As DataProcessing

#End Region

    Public Property ForceClose As Boolean = True

    Public WithEvents HtmlReportViewerCtl As HTMLDataReportViewer

    Public Property SelectedControl As String
    Public Property SelectedTab As String

    Public WithEvents ExecutionProgress As frmExecutionProgress

    Public Property DataView As DataViews

    Public WithEvents Settings As MIROVAN.IndigoDQM.Configuration.Settings
    Public WithEvents EventSink As MIROVAN.DataAssetEngine.EventSink
    Public WithEvents AppEvents As AppEvents

    ''' <summary>
    ''' Every read goes to AppData.DataAssetStore, so the form keeps no store of its own and each
    ''' call sees whatever store AppData holds at that moment.
    ''' </summary>
    Public ReadOnly Property DataAssetStore As DataStore
        Get
            Return AppData.DataAssetStore
        End Get
    End Property

#End Region

#Region " Functions/Subroutines "

    ''' <summary>
    ''' Closes through Me.Close, so the form's closing events run as they would for any other close;
    ''' the close and exit menu items and the exit button all come here through CloseForm_Click.
    ''' </summary>
    Public Sub CloseForm()
        Me.Close()
    End Sub

#Region " Form Events "

    ''' <summary>
    ''' Loading the store and building the explorer trees happen here, before the form is first
    ''' shown.
    ''' </summary>
    Private Sub HandleLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub HandleShown(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub HandleFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)

    End Sub

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)

    End Sub

    Private Sub HandleActivated(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub HandleResize2(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' All five explorer trees share this handler. Folder nodes hold a DataFolder and root nodes
    ''' hold no Tag, so neither changes any current item; they only set the property grid, which a
    ''' root node clears.
    ''' </summary>
    Private Sub HandleTreeViewSelection(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles DataQueriesTreeView.AfterSelect, DataSourcesTreeView.AfterSelect, DataReportsTreeView.AfterSelect, DataExecutionPlansTreeView.AfterSelect, DataOutputsTreeView.AfterSelect
        ' The item a node holds becomes the current one of its kind; a query shows its text and
        ' runs on its own source.
        Dim item As Object = e.Node.Tag
        If TypeOf item Is MIROVAN.DataAssetEngine.DataCommandQuery Then
            DataCommandQuery = DirectCast(item, MIROVAN.DataAssetEngine.DataCommandQuery)
            CurrentDataSourceConnection = Nothing
            CommandTextReport.Text = DataCommandQuery.CommandText
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataSourceConnection Then
            CurrentDataSourceConnection = DirectCast(item, MIROVAN.DataAssetEngine.DataSourceConnection)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataReport Then
            CurrentDataReport = DirectCast(item, MIROVAN.DataAssetEngine.DataReport)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataOutput Then
            CurrentDataOutput = DirectCast(item, MIROVAN.DataAssetEngine.DataOutput)
        ElseIf TypeOf item Is MIROVAN.DataAssetEngine.DataExecutionPlan Then
            DataExecutionPlan = DirectCast(item, MIROVAN.DataAssetEngine.DataExecutionPlan)
        End If
        ' Set for every node, so the grid always shows the last node chosen; ShowProperties_Click
        ' falls back to the store when this is Nothing.
        DataSourcePropertyGrid.SelectedObject = item
    End Sub

    Private Sub HandleRefreshRequest(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub HandleKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub HandleMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub HandleMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub HandleTreeNodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

    End Sub

#End Region

#Region " Windows Opened From The Menus "

    ''' <summary>
    ''' The menu items and tool bar buttons that name one of the program's windows open it through
    ''' AppUI, which keeps one instance of each.
    ''' </summary>
    Private Sub ShowReportDesigner_Click(sender As Object, e As System.EventArgs) Handles ToolsReportDesignerMenu.Click
        AppUI.ShowReportDesigner()
    End Sub

    Private Sub ShowRTFEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsRtfEditorMenu.Click
        AppUI.ShowRTFEditor()
    End Sub

    Private Sub ShowHTMLEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsHtmlEditorMenu.Click
        AppUI.ShowHTMLEditor()
    End Sub

    Private Sub ShowEncryptionTool_Click(sender As Object, e As System.EventArgs) Handles SecurityEncryptionToolMenu.Click, EncryptDataToolStripButton.Click
        ' The text argument is left out here; EncryptText_Click passes the query text in that
        ' place.
        AppUI.ShowEncryptionTool(, Me)
    End Sub

    Private Sub ShowDecryptionTool_Click(sender As Object, e As System.EventArgs) Handles SecurityDecryptionToolMenu.Click
        AppUI.ShowDecryptionTool(Me)
    End Sub

    Private Sub ShowFileEncryptionTool_Click(sender As Object, e As System.EventArgs) Handles SecurityFileEncryptionToolMenu.Click
        AppUI.ShowFileEncryptionTool(Me)
    End Sub

    Private Sub ShowEncryptionSettings_Click(sender As Object, e As System.EventArgs) Handles SecurityAesSettingsMenu.Click
        AppUI.ShowEncryptionSettings()
    End Sub

    Private Sub ShowSystemStatus_Click(sender As Object, e As System.EventArgs) Handles FileSystemStatusMenu.Click, SystemStatusToolStripButton.Click, ToolsErrorLogMenu.Click
        ' Error Log: the system log, with the errors of the query and plan runs, shows in System Status.
        AppUI.ShowSystemStatus()
    End Sub

    Private Sub ShowDataManagementTools_Click(sender As Object, e As System.EventArgs) Handles ToolsDataConsoleMenu.Click, DataConsoleToolStripButton.Click
        AppUI.ShowDataManagementTools()
    End Sub

    Private Sub ShowReportingView_Click(sender As Object, e As System.EventArgs) Handles ViewReportingModeMenu.Click, ReportingViewToolStripButton.Click
        AppUI.ShowReportingView()
    End Sub

    Private Sub ShowExecutionSchedules_Click(sender As Object, e As System.EventArgs) Handles ViewExecutionSchedulesMenu.Click
        AppUI.ShowExecutionSchedules()
    End Sub

    Private Sub ShowSearchDataQueries_Click(sender As Object, e As System.EventArgs) Handles SearchDataQueriesMenu.Click, SearchDataQueriesToolStripButton.Click
        AppUI.ShowSearchDataQueries()
    End Sub

    Private Sub ShowRSSFeeds_Click(sender As Object, e As System.EventArgs) Handles RssFeedsMenu.Click
        AppUI.ShowRSSFeeds()
    End Sub

    Private Sub EncryptText_Click(sender As Object, e As System.EventArgs) Handles EncryptTextMenu.Click
        ' The selected query text, or all of it when none is selected.
        AppUI.ShowEncryptionTool(If(CommandTextReport.SelectedText <> "", CommandTextReport.SelectedText, CommandTextReport.Text), Me)
    End Sub

    Private Sub ShowDataAdmin_Click(sender As Object, e As System.EventArgs) Handles ToolsDataAdminMenu.Click
        AppUI.ShowDataAdmin()
    End Sub

    Private Sub ShowSystemReport_Click(sender As Object, e As System.EventArgs) Handles FileSystemReportMenu.Click
        AppUI.ShowSystemStatus()
    End Sub

    Private Sub ShowXQueryDesigner_Click(sender As Object, e As System.EventArgs) Handles ToolsXQueryDesignerMenu.Click, DataOpenXQueryMenu.Click, OpenXQueryMenu.Click, XQueryButton.Click
        ' Unlike the windows opened through AppUI, each click here and in the handlers below makes
        ' another instance of the window.
        Dim designer As New XQueryDesignerForm
        ' The designer starts from the XML results page's text as it stands when the window opens.
        designer.DataXML = XmlDataResultsControl.Text
        designer.Show(Me)
    End Sub

    Private Sub ShowJSonQueryDesigner_Click(sender As Object, e As System.EventArgs) Handles ToolsJsonQueryDesignerMenu.Click, DataOpenJsonQueryMenu.Click, OpenJsonQueryMenu.Click, OpenJsonQueryButton.Click
        Dim designer As New JSonQueryDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ShowWebScrapingDesigner_Click(sender As Object, e As System.EventArgs) Handles ToolsWebScrapingDesignerMenu.Click
        Dim designer As New WebscrapeDesignForm
        designer.Show(Me)
    End Sub

    Private Sub ShowXMLExplorer_Click(sender As Object, e As System.EventArgs) Handles ToolsXmlExplorerMenu.Click
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    Private Sub ShowXSDDiagrams_Click(sender As Object, e As System.EventArgs) Handles ToolsXsdDiagramsMenu.Click
        Dim diagrams As New XSDDiagrams
        diagrams.Show(Me)
    End Sub

    Private Sub ShowDataView_Click(sender As Object, e As System.EventArgs) Handles ToolsDataViewEditorMenu.Click, ToolsDataSheetsEditorMenu.Click, ToolsDataTreeViewMenu.Click
        ' The three menu items open the same data view window, with no data source set on it;
        ' ShowDataFilters_Click opens it on the results instead.
        Dim view As New DataViewForm
        view.Show(Me)
    End Sub

    Private Sub ShowTextComparer_Click(sender As Object, e As System.EventArgs) Handles ToolsTextComparerMenu.Click
        Dim comparer As New MIROVAN.ContentEditor.TextComparerFilesForm
        comparer.Show(Me)
    End Sub

    Private Sub ShowFilePackages_Click(sender As Object, e As System.EventArgs) Handles ManagementFilePackageMenu.Click
        Dim packages As New FilePackageManagerForm
        packages.Show(Me)
    End Sub

    Private Sub ShowPasswords_Click(sender As Object, e As System.EventArgs) Handles ManagementPasswordMenu.Click, PasswordManagementToolStripButton2.Click
        Dim passwords As New PasswordManagementForm
        passwords.Show(Me)
    End Sub

    Private Sub ShowNewDataSource_Click(sender As Object, e As System.EventArgs) Handles FileNewDataSourceMenu.Click, NewDataSourceMenu.Click
        ' A new data source, defined in the data source window; once kept in the store, the Sources tree shows it.
        Dim source As New frmDataSource
        source.IsNew = True
        ' Only OK rebuilds the trees; a cancelled window leaves them as they are.
        If source.ShowDialog(Me) = DialogResult.OK Then RefreshData()
    End Sub

    Private Sub ShowLicenseInformation_Click(sender As Object, e As System.EventArgs) Handles HelpLicenseInfoMenu.Click
        Dim license As New LicenseDialog.LicenseForm
        license.Show(Me)
    End Sub

    Private Sub ShowReportViewer_Click(sender As Object, e As System.EventArgs) Handles ToolsReportViewerMenu.Click, PreviewReportButton.Click
        ' The results of the current query, as a data set.
        Dim viewer As New ReportViewerDialog
        ' With no table bound, the viewer opens with no data set given to it.
        Dim table As DataTable = TryCast(DataBindingSource.DataSource, DataTable)
        If table IsNot Nothing Then
            ' A table that already belongs to a data set brings the whole set, with all its
            ' tables.
            viewer.DataSet = If(table.DataSet, New DataSet)
            ' A loose table goes in as a copy, so the table the grid is bound to stays outside any
            ' data set.
            If table.DataSet Is Nothing Then viewer.DataSet.Tables.Add(table.Copy())
        End If
        viewer.Show(Me)
    End Sub

    ''' <summary>
    ''' The current query's results as a data set (Nothing while there are none).
    ''' </summary>
    Private Function ResultsDataSet() As DataSet
        ' Example: a bound table inside a set of three tables returns that set of three; a loose
        ' table returns a new set holding one copy of it, and each call makes a new copy.
        Dim table As DataTable = TryCast(DataBindingSource.DataSource, DataTable)
        If table Is Nothing Then Return Nothing
        If table.DataSet IsNot Nothing Then Return table.DataSet
        Dim data As New DataSet
        data.Tables.Add(table.Copy())
        Return data
    End Function

    Private Sub ShowDataExport_Click(sender As Object, e As System.EventArgs) Handles FileExportWizardMenu.Click, DataExportMenu.Click, TreeContextExportMenu.Click
        ' The results, in the export dialog.
        Dim data As DataSet = ResultsDataSet()
        ' Unlike the filters and the report viewer, export stops here with a message when there
        ' are no results.
        If data Is Nothing Then
            ShowStatusMessage("There are no results to export")
            Return
        End If
        ' The export form is kept in the DataExportForm member, and its FileName is read only
        ' after OK.
        DataExportForm = New DataExportForm With {.DataSet = data}
        If DataExportForm.ShowDialog(Me) = DialogResult.OK Then ShowStatusMessage("Exported to " & DataExportForm.FileName)
    End Sub

    Private Sub ShowDataFilters_Click(sender As Object, e As System.EventArgs) Handles DataFiltersMenu.Click, DataFilterToolStripButton.Click, DataGridContextDataFilterMenu.Click, ToolsDataFilteringMenu.Click
        ' The results in the data view, where they are filtered.
        Dim view As New DataViewForm With {.DataSource = ResultsDataSet()}
        view.Show(Me)
    End Sub

    Private Sub ShowDrawingDesigner_Click(sender As Object, e As System.EventArgs) Handles ToolsDrawingDesignerMenu.Click
        Dim designer As New MIROVAN.ContentEditor.DrawingDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ShowContentEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsContentEditorMenu.Click
        AppUI.ShowHTMLEditor()
    End Sub

    Private Sub ShowTextEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsTextEditorMenu.Click, ToolsUtilityTextEditorMenu.Click, ToolsCsvEditorMenu.Click, ToolsVbsEditorMenu.Click, ToolsPythonEditorMenu.Click
        ' Plain text (CSV, VBS and Python files too) opens and saves as such in the rich text editor.
        AppUI.ShowRTFEditor()
    End Sub

    Private Sub ShowXmlEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsXmlEditorMenu.Click, ToolsXslEditorMenu.Click, ToolsXsdEditorMenu.Click
        ' XSL and XSD files are XML, edited, checked and saved in the XML explorer's editor.
        Dim explorer As New XMLExplorerForm
        explorer.Show(Me)
    End Sub

    Private Sub ShowJsonEditor_Click(sender As Object, e As System.EventArgs) Handles ToolsJsonEditorMenu.Click
        Dim designer As New JSonQueryDesignerForm
        designer.Show(Me)
    End Sub

    Private Sub ShowAbout_Click(sender As Object, e As System.EventArgs) Handles HelpAboutMenu.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowAbout()
    End Sub

    Private Sub ShowHardwareID_Click(sender As Object, e As System.EventArgs) Handles HelpHardwareIdMenu.Click
        MIROVAN.DataAssetDesigner.ISetup.ShowHardwareID()
    End Sub

    Private Sub SaveResultsText_Click(sender As Object, e As System.EventArgs) Handles SaveHtmlMenu.Click, mnuFileSaveSchema.Click
        ' The results' HTML report, or their XML schema, to the file the save dialog names.
        If DataCommandQuery Is Nothing OrElse DataCommandQuery.ResultData Is Nothing Then
            ShowStatusMessage("There are no results to save")
            Return
        End If
        ' The clicked item decides the format: SaveHtmlMenu writes the HTML report,
        ' mnuFileSaveSchema the XML schema.
        Dim html As Boolean = sender Is SaveHtmlMenu
        ' Example: for HTML the filter becomes "HTML files (*.html)|*.html|All files (*.*)|*.*".
        SaveFileDialog.Filter = If(html, "HTML files (*.html)|*.html", "XSD files (*.xsd)|*.xsd") & "|All files (*.*)|*.*"
        SaveFileDialog.DefaultExt = If(html, "html", "xsd")
        If SaveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Return
        ' WriteAllText makes the named file, or writes over it when it already exists.
        System.IO.File.WriteAllText(SaveFileDialog.FileName, If(html, DataCommandQuery.GetHTMLReport(), DataCommandQuery.ResultXSD))
        ShowStatusMessage("Saved " & SaveFileDialog.FileName)
    End Sub

    Private Sub SendByEmail_Click(sender As Object, e As System.EventArgs) Handles FileSendQueryMenu.Click, FileSendResultsMenu.Click
        ' The query's text, or its results as CSV, in a new e-mail message named after the query
        ' ("Query" while it has no name).
        Dim query As Boolean = sender Is FileSendQueryMenu
        ' Sending the query itself needs no results and no current query, since its body comes
        ' from the query text box.
        If Not query AndAlso (DataCommandQuery Is Nothing OrElse DataCommandQuery.ResultData Is Nothing) Then
            ShowStatusMessage("There are no results to send")
            Return
        End If
        Dim name As String = If(DataCommandQuery Is Nothing, "", DataCommandQuery.GetDataName())
        ' Example: a query named Sales gives the subject "Sales" for its text and "Sales results"
        ' for its results.
        Dim subject As String = If(String.IsNullOrEmpty(name), "Query", name) & If(query, "", " results")
        MIROVAN.UtilityLibrary.Email.Send(Subject:=subject, MessageBody:=If(query, CommandTextReport.Text, DataCommandQuery.ResultCSV))
        ShowStatusMessage("E-mail message made: " & subject)
    End Sub

    Private Sub SizeGridColumns_Click(sender As Object, e As System.EventArgs) Handles ViewAutoSizeColumnHeaderMenu.Click, ViewAutoSizeCellWidthMenu.Click
        ' ColumnHeader fits each column to its header text alone; AllCells fits it to the header
        ' and every cell of the column.
        DataTableResultsGrid.AutoResizeColumns(If(sender Is ViewAutoSizeColumnHeaderMenu, DataGridViewAutoSizeColumnsMode.ColumnHeader, DataGridViewAutoSizeColumnsMode.AllCells))
    End Sub

    Private Sub ShowProperties_Click(sender As Object, e As System.EventArgs) Handles FilePropertiesMenu.Click, PropertiesToolStripButtonMenu.Click, TreeContextPropertiesMenu.Click
        ' The chosen item's properties, or the store's when no item is chosen.
        Dim page As New frmPropertiesPage
        ' If with two arguments returns the first unless it is Nothing.
        page.SelectedObject = If(DataSourcePropertyGrid.SelectedObject, DataAssetStore)
        page.Show(Me)
    End Sub

    Private Sub ShowFind_Click(sender As Object, e As System.EventArgs) Handles TreeFindMenu.Click, FindXmlTreeViewMenu.Click, LogContextListFindMenu.Click
        ' The find window, on the explorer's open tree, the XML results tree or the execution log.
        If SearchTextForm Is Nothing OrElse SearchTextForm.IsDisposed Then
            SearchTextForm = New frmSearchText("", "Find")
        End If
        ' The log search and the tree search exclude each other: lsvItems is cleared for tree
        ' searches.
        If sender Is LogContextListFindMenu Then
            SearchTextForm.lsvItems = ExecutionLogListView
        Else
            SearchTextForm.lsvItems = Nothing
            ' The explorer tab's tree is the first TreeView among the tab's own controls, or
            ' Nothing when the tab holds none.
            SearchTextForm.SearchControl = If(sender Is FindXmlTreeViewMenu, XmlDataTreeView, ExplorerTabControl.SelectedTab.Controls.OfType(Of TreeView)().FirstOrDefault())
        End If
        SearchTextForm.Show(Me)
    End Sub

    Private Sub ShowSettingsAndOptions_Click(sender As Object, e As System.EventArgs) Handles ToolsSettingsMenu.Click, OptionsToolStripButton.Click
        AppUI.ShowSettingsAndOptions(Me)
    End Sub

    Private Sub ShowDataStoreOptions_Click(sender As Object, e As System.EventArgs) Handles ToolsDataStoresMenu.Click, ToolsDataStoreSourceMenu.Click, DataStoresToolStripButton.Click
        ' Opens the settings window on its data store options page; both menu items and the button
        ' come here.
        AppUI.ShowSettingsAndOptions(Me, GetType(OptionsDataStore))
    End Sub

    ''' <summary>
    ''' Runs the plan with the execution progress window; each step goes to the execution log, and
    ''' the plan's results to the results pages.
    ''' </summary>
    Public Sub RunDataExecutionPlan(ByVal plan As MIROVAN.DataAssetEngine.DataExecutionPlan)
        ' The log's two columns are made on the first run only; later runs append their rows to
        ' the same log.
        If ExecutionLogListView.Columns.Count = 0 Then
            ExecutionLogListView.Columns.Add("Status", 180)
            ExecutionLogListView.Columns.Add("Message", 420)
        End If
        ' TotalItems is fixed at 100 whatever number of steps the plan has; each step's progress
        ' value is passed on as it comes.
        ExecutionProgressForm = New frmExecutionProgress With {.ItemCaption = "steps of " & plan.PlanName, .TotalItems = 100}
        ExecutionProgressForm.ProgressTitle.Text = "Executing " & plan.PlanName
        ExecutionProgressForm.Show(Me)
        ExecutionProgressForm.Initialize()
        ' The handler is kept in a variable so the same delegate can be removed after the run.
        Dim progress As MIROVAN.DataAssetEngine.DataExecutionPlan.ExecuteProgressEventHandler =
            Sub(sender, e)
                ExecutionLogListView.Items.Add(New ListViewItem(New String() {e.ExecuteStatus, e.Message}))
                ExecutionProgressForm.UpdateProgress(e.Message, e.ExecuteStatus, e.Progress)
                ' DoEvents lets queued window messages through, so the log and progress window
                ' repaint and a Cancel click can be handled while the run goes on.
                Application.DoEvents()
            End Sub
        AddHandler plan.ExecuteProgress, progress
        ' Cancel in the progress window asks the plan to stop its run.
        AddHandler ExecutionProgressForm.CancelExecute, Sub(sender, e) plan.CancelExecute()
        Try
            ' The plan becomes the current one before it runs, so it stays current even when the
            ' run fails.
            DataExecutionPlan = plan
            If plan.Execute() Then
                ' Only a successful run replaces the results pages; after a failure they keep what
                ' they showed, and the status bar shows the plan's error.
                UpdateDataViews(True, plan)
                ShowStatusMessage(plan.PlanName & ": " & plan.StatusMessage)
            Else
                ShowStatusMessage(plan.ExecuteError)
            End If
        Finally
            ' Removed in Finally, even when Execute throws: left in place, a later run of the same
            ' plan object would call this handler as well and log each step twice.
            RemoveHandler plan.ExecuteProgress, progress
            ExecutionProgressForm.StopTimer()
            ExecutionProgressForm.Close()
            ExecutionProgressForm = Nothing
        End Try
        ' The log page is brought forward after every run that returns, whether it succeeded or
        ' not.
        QueryTabControl.SelectedTab = ExecutionLogTabPage
    End Sub

    Private Sub NewDataReport_Click(sender As Object, e As System.EventArgs) Handles FileNewDataReportMenu.Click, NewDataReportMenu.Click
        ShowDataReport(New MIROVAN.DataAssetEngine.DataReport)
    End Sub

    ''' <summary>
    ''' The data report dialog on a report; on OK a new report joins the store and the store's
    ''' reports are saved.
    ''' </summary>
    Public Sub ShowDataReport(ByVal report As MIROVAN.DataAssetEngine.DataReport)
        Using dialog As New frmDataReport
            dialog.DataReport = report
            ' A Cancel returns inside the Using block, so the dialog is disposed and the store is
            ' neither changed nor saved.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        ' Contains tells a new report from one already in the store, so a report from
        ' NewDataReport_Click is added and an existing one is not added twice.
        If Not DataAssetStore.DataReports.Contains(report) Then DataAssetStore.DataReports.Add(report)
        ' All of the store's reports are saved, not only this one, and the trees are rebuilt so
        ' the report shows in its tree.
        DataAssetStore.SaveDataReports()
        RefreshData()
    End Sub

    Private Sub NewDataOutput_Click(sender As Object, e As System.EventArgs) Handles FileNewDataOutputMenu.Click, NewDataOutputMenu.Click
        ShowDataOutput(New MIROVAN.DataAssetEngine.DataOutput)
    End Sub

    ''' <summary>
    ''' The data output dialog on an output; on OK a new output joins the store and the store's
    ''' outputs are saved.
    ''' </summary>
    Public Sub ShowDataOutput(ByVal output As MIROVAN.DataAssetEngine.DataOutput)
        Using dialog As New frmDataOutput
            dialog.DataOutput = output
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
        End Using
        ' As with reports, Contains keeps an existing output from being added twice; all the
        ' store's outputs are then saved.
        If Not DataAssetStore.DataOutputs.Contains(output) Then DataAssetStore.DataOutputs.Add(output)
        DataAssetStore.SaveDataOutputs()
        RefreshData()
    End Sub

    Private Sub NewDataExecutionPlan_Click(sender As Object, e As System.EventArgs) Handles FileNewDataExecutionPlanMenu.Click, NewExecutionMenu.Click
        ShowDataExecutionPlan(New MIROVAN.DataAssetEngine.DataExecutionPlan)
    End Sub

    ''' <summary>
    ''' The plan window on a plan; on OK the edited plan takes the plan's place in the store (a new
    ''' one joins it), and the store's plans and the plan's outputs are saved.
    ''' </summary>
    Public Sub ShowDataExecutionPlan(ByVal plan As MIROVAN.DataAssetEngine.DataExecutionPlan)
        ' The plan is read back from the dialog rather than taken to be the one passed in, and it
        ' is read before the Using block disposes the dialog.
        Dim edited As MIROVAN.DataAssetEngine.DataExecutionPlan
        Using dialog As New frmDataExecutionPlan
            dialog.DataExecutionPlan = plan
            dialog.LoadData()
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            edited = dialog.DataExecutionPlan
        End Using
        Dim index As Integer = DataAssetStore.DataExecutionPlans.IndexOf(plan)
        ' Example: a plan found at index 2 has its place taken by the edited plan at 2; a new plan
        ' gives -1 and the edited one is appended.
        If index >= 0 Then DataAssetStore.DataExecutionPlans(index) = edited Else DataAssetStore.DataExecutionPlans.Add(edited)
        DataAssetStore.SaveDataExecutionPlans()
        ' The plan's outputs are saved through the plan itself; the store's output list is not
        ' saved here.
        edited.SaveDataOutputs()
        RefreshData()
    End Sub

    ''' <summary>
    ''' The folder type of the explorer's open tree.
    ''' </summary>
    Private Function SelectedFolderType() As MIROVAN.DataAssetEngine.DataFolder.FolderTypes
        ' The five tab pages in the same order as ExplorerTrees, StoreFolders and the save method
        ' names in MoveItem_Click; that shared order lets one folder type index all of them.
        Dim pages() As TabPage = {DataQueriesTabPage, DataSourcesTabPage, DataReportsTabPage, DataExecutionPlansTabPage, DataOutputsTabPage}
        ' IndexOf gives -1 when the open tab is none of the five, and Math.Max turns that into 0,
        ' the first type. Example: the reports tab gives 2.
        Return CType(Math.Max(0, Array.IndexOf(pages, ExplorerTabControl.SelectedTab)), MIROVAN.DataAssetEngine.DataFolder.FolderTypes)
    End Function

    Private Sub NewDataFolder_Click(sender As Object, e As System.EventArgs) Handles NewDataFolderMenu.Click
        Using dialog As New frmDataFolder
            ' The dialog starts on the folder type of the open tree.
            dialog.FolderType = SelectedFolderType()
            dialog.LoadData()
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The folder type is read back after the dialog closes, so the new folder goes into
            ' the list of the type chosen there, and only that type's folders are saved.
            StoreFolders()(dialog.FolderType).Add(dialog.DataFolder)
            DataAssetStore.SaveDataFolders(dialog.FolderType)
        End Using
        RefreshData()
    End Sub

    ''' <summary>
    ''' The store's folder lists, in the order of the folder types.
    ''' </summary>
    Private Function StoreFolders() As MIROVAN.DataAssetEngine.DataFolders()
        ' Each call builds a new array over the store's own folder lists, so adding to an element
        ' adds to the store's list.
        Return {DataAssetStore.DataQueryFolders, DataAssetStore.DataSourceFolders, DataAssetStore.DataReportFolders, DataAssetStore.DataExecutionPlanFolders, DataAssetStore.DataOutputFolders}
    End Function

    Private Sub MoveItem_Click(sender As Object, e As System.EventArgs) Handles EditMoveMenu.Click, MoveToolStripButton.Click, TreeContextMoveMenu.Click
        Using dialog As New frmDataFolderSelect
            ' Set before the dialog shows, so the tree read below is the one of the open tab.
            dialog.FolderType = SelectedFolderType()
            dialog.FolderMove = True
            dialog.SetData()
            ' The chosen item of the open tree goes into the chosen folder; its kind is saved.
            Dim item As Object = If(ExplorerTrees()(dialog.FolderType).SelectedNode Is Nothing, Nothing, ExplorerTrees()(dialog.FolderType).SelectedNode.Tag)
            ' OrElse stops at the first true test, so the dialog shows only for an item that can
            ' move: no node, a root node with no Tag, a folder or a query returns with no dialog.
            If item Is Nothing OrElse TypeOf item Is MIROVAN.DataAssetEngine.DataFolder OrElse TypeOf item Is MIROVAN.DataAssetEngine.DataCommandQuery OrElse dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            ' CallByName sets DataFolderGUID by name at run time, so the item's type must have
            ' that property.
            CallByName(item, "DataFolderGUID", CallType.Let, dialog.ParentGUID)
            ' The save method is picked by the folder type; example: type 3 calls
            ' SaveDataExecutionPlans, passing False.
            CallByName(DataAssetStore, {"SaveDataCommandQueries", "SaveDataSources", "SaveDataReports", "SaveDataExecutionPlans", "SaveDataOutputs"}(dialog.FolderType), CallType.Method, False)
        End Using
        RefreshData()
    End Sub

    Private Function ExplorerTrees() As TreeView()
        Return {DataQueriesTreeView, DataSourcesTreeView, DataReportsTreeView, DataExecutionPlansTreeView, DataOutputsTreeView}
    End Function

    Private Sub CloseForm_Click(sender As Object, e As System.EventArgs) Handles FileCloseMenu.Click, FileExitMenu.Click, ExitToolStripButton.Click
        CloseForm()
    End Sub

#End Region

#Region " Menu & Layout Routines "

    Private Sub InitializeMenus()

    End Sub

    Private Sub ApplyMenuLayout()

    End Sub

    Private Sub ResetToolbar()

    End Sub

    Private Sub SetControlsEnabled(Optional enabled As Boolean = True)

    End Sub

    Private Sub ClearTreeViews()
        ' The five trees are cleared together; RebuildDataTree calls this before it adds any node.
        For Each tree As TreeView In {DataQueriesTreeView, DataSourcesTreeView, DataReportsTreeView, DataExecutionPlansTreeView, DataOutputsTreeView}
            tree.Nodes.Clear()
        Next
    End Sub

    Private Sub BindDataOutputs()

    End Sub

    Private Sub SaveLayout()

    End Sub

    Private Sub RestoreLayout()

    End Sub

    Private Sub UpdateMenuState()

    End Sub

    Private Sub RebuildDataTree()
        ' One tree for each kind of item of the store, its items under the kind's root node.
        Dim store As DataStore = DataAssetStore
        ' These four arrays are read by the same index i, so the entries at one index describe the
        ' same kind; queries are at 0.
        Dim trees As TreeView() = {DataQueriesTreeView, DataSourcesTreeView, DataReportsTreeView, DataExecutionPlansTreeView, DataOutputsTreeView}
        Dim roots As String() = {DataStore.DataQueryRootName, DataStore.DataSourceRootName, DataStore.DataReportRootName, DataStore.DataExecutionPlansRootName, DataStore.DataOutputsRootName}
        Dim items As IEnumerable() = {store.DataCommandQueries, store.DataSources, store.DataReports, store.DataExecutionPlans, store.DataOutputs}
        Dim names As String() = {"QueryName", "DataSourceName", "ReportName", "PlanName", "OutputName"}
        ' Counts items only; roots and folders are not counted.
        Dim count As Integer = 0
        ClearTreeViews()
        For i As Integer = 0 To trees.Length - 1
            ' After ClearTreeViews the root is always made new, named and labelled with the kind's
            ' root name.
            Dim root As TreeNode = AddTreeNode(trees(i), roots(i), Nothing)
            ' The kind's folders, each under its parent folder (else the root), and the items under their folder.
            For Each folder As MIROVAN.DataAssetEngine.DataFolder In StoreFolders()(i)
                ' First pass: every folder goes straight under the root, keyed by its GUID, so
                ' each folder's node exists before any parent is looked up.
                AddTreeNodeWithData(trees(i), folder.GUID, folder.FolderName, DataStore.DataFoldersRootName, folder, root)
            Next
            For Each folder As MIROVAN.DataAssetEngine.DataFolder In StoreFolders()(i)
                ' Second pass: each folder is still a direct child of the root when its own turn
                ' comes, since it moves only in that turn.
                Dim node As TreeNode = root.Nodes(folder.GUID)
                ' Find searches the whole root, so a parent nested in an earlier turn is still
                ' found; a folder whose parent is not found stays under the root. Example: folders
                ' B (parent A) then A both go under the root, then B moves under A.
                Dim parent As TreeNode = If(String.IsNullOrEmpty(folder.ParentGUID), Nothing, root.Nodes.Find(folder.ParentGUID, True).FirstOrDefault())
                ' The identity test keeps a folder that names itself as parent from being added to
                ' itself.
                If parent IsNot Nothing AndAlso parent IsNot node Then node.Remove() : parent.Nodes.Add(node)
            Next
            If items(i) IsNot Nothing Then
                For Each item As Object In items(i)
                    ' Queries (i = 0) always sit under the root, and OrElse skips reading
                    ' DataFolderGUID for them; an item whose folder is not found goes under the
                    ' root too.
                    Dim folderNode As TreeNode = If(i = 0 OrElse String.IsNullOrEmpty(item.DataFolderGUID), Nothing, root.Nodes.Find(CStr(item.DataFolderGUID), True).FirstOrDefault())
                    ' The node's key is the item's GUID, its text the property named in names(i)
                    ' read by CallByName (ReportName for a report), and its image the kind's root
                    ' name.
                    AddTreeNodeWithData(trees(i), CStr(item.GUID), CStr(CallByName(item, names(i), CallType.Get)), roots(i), item, If(folderNode, root))
                    count += 1
                Next
            End If
            root.Expand()
        Next
        ' The total covers all five kinds: 3 queries and 2 sources with nothing else give "5
        ' Items".
        ItemCountStatusLabel.Text = count & " Items"
        IsTreeLoaded = True
    End Sub

#End Region

#Region " Data Methods & Routines "

    Public Sub LoadData()
        ' The store loads its items; the loading window shows while it does, from the store's
        ' Loading event, and moves on at each LoadProgress.
        Dim store As DataStore = DataAssetStore
        ' The step names are the five kinds' root names, in the same order as the trees.
        Dim steps As String() = {DataStore.DataQueryRootName, DataStore.DataSourceRootName, DataStore.DataReportRootName, DataStore.DataExecutionPlansRootName, DataStore.DataOutputsRootName}
        Dim progress As New frmLoadingProgress
        ' Both the window's total and the bar's maximum are five, one for each kind.
        progress.TotalItems = steps.Length
        progress.ProgressBar.Maximum = steps.Length
        ' On Loading the window shows with the first kind's name at a position of 0.
        Dim onLoading As DataStore.LoadingEventHandler = Sub(sender, e)
                                                             progress.Show()
                                                             progress.UpdateProgress("Loading Data Store", steps(0), 0)
                                                             progress.Refresh()
                                                         End Sub
        Dim onLoadProgress As DataStore.LoadProgressEventHandler = Sub(sender, e)
                                                                       ' The next position is the bar's value plus one,
                                                                       ' held at five. Example: at 0 the window names the
                                                                       ' sources; once the position reaches five it shows
                                                                       ' the store's name instead of a kind.
                                                                       Dim i As Integer = Math.Min(progress.ProgressBar.Value + 1, steps.Length)
                                                                       progress.UpdateProgress(If(i < steps.Length, steps(i), store.GetDataName()), i)
                                                                       progress.Refresh()
                                                                   End Sub
        ' Both handlers go only around this Load call; Finally takes them off and closes the
        ' window even when Load throws, so later loads raised elsewhere do not reach the closed
        ' window.
        AddHandler store.Loading, onLoading
        AddHandler store.LoadProgress, onLoadProgress
        Try
            store.Load()
        Catch ex As Exception
            ' A failed load goes to the status bar and the Messages page, and the trees are still
            ' rebuilt from whatever the store holds.
            ShowStatusMessage(ex.Message)
        Finally
            RemoveHandler store.Loading, onLoading
            RemoveHandler store.LoadProgress, onLoadProgress
            progress.Close()
        End Try
        RebuildDataTree()
        ' The main property grid shows the store itself, not an item.
        MainPropertyGrid.SelectedObject = store
        StoreNameStatusLabel.Text = store.GetDataName()
    End Sub

    ''' <summary>
    ''' The default of False is compiled into each caller, so changing it here leaves callers in
    ''' other assemblies passing the old value until they are rebuilt. RefreshData runs on
    ''' every call.
    ''' </summary>
    Public Sub LoadDataQueries(Optional e As Boolean = False)

        RefreshData()

    End Sub

    Public Sub ReloadData(Optional e As Boolean = False)
        ' Loads the store anew with the loading window, then rebuilds the trees; RefreshData
        ' rebuilds them from what is already loaded.
        LoadData()
    End Sub

    Public Sub RefreshAll()

    End Sub

    Public Sub RefreshData()
        ' No reload: the trees are rebuilt from the store's lists in memory, and the main grid
        ' redraws its values.
        RebuildDataTree()
        MainPropertyGrid.Refresh()
    End Sub

#End Region

#Region " Private Methods & Routines  "

    Private Sub ConfigureDataViews()
        ' The results pages that the settings show, in their order; the others are taken out.
        If Settings Is Nothing Then Return
        ' The list's order is the order the shown pages take.
        Dim pages As New List(Of KeyValuePair(Of TabPage, Boolean)) From {
            New KeyValuePair(Of TabPage, Boolean)(DataResultsTabPage, Settings.ShowResultsDataGrid), New KeyValuePair(Of TabPage, Boolean)(XmlResultsTabPage, Settings.ShowXMLResults),
            New KeyValuePair(Of TabPage, Boolean)(CsvResultsTabPage, Settings.ShowCSVResults), New KeyValuePair(Of TabPage, Boolean)(JsonResultsTabPage, Settings.ShowJsonResults),
            New KeyValuePair(Of TabPage, Boolean)(RssResultsTabPage, Settings.ShowResultsRSSReport), New KeyValuePair(Of TabPage, Boolean)(HtmlResultsTabPage, Settings.ShowResultsHTMLReport)}
        ' index counts the pages shown so far, so a shown page missing from the control goes in
        ' after them. Example: with XML off and CSV on, the XML page is removed and a missing CSV
        ' page is inserted at 1.
        Dim index As Integer = 0
        For Each page As KeyValuePair(Of TabPage, Boolean) In pages
            If Not page.Value Then
                ResultsTabControl.TabPages.Remove(page.Key)
            Else
                If Not ResultsTabControl.TabPages.Contains(page.Key) Then ResultsTabControl.TabPages.Insert(index, page.Key)
                index += 1
            End If
        Next
        ' The results views take the settings' options of the same meaning.
        JsonDataResultsReport.WordWrap = Settings.WordWrapJsonResults
        ' The menu item's check mark follows the word wrap just set.
        ToolsMenuItem6.Checked = JsonDataResultsReport.WordWrap
        XmlDataResultsControl.Indent = Settings.ShowXMLIndented
        XmlDataResultsControl.ShowLineNumbers = Settings.ShowXMLLineNumbers
        XmlDataResultsControl.ShowSpaces = Settings.ShowXMLSpaces
    End Sub

    Private Sub ValidateDataSources()

    End Sub

    Private Sub ShowExecutionProgress()

    End Sub

    Private Sub HideExecutionProgress()

    End Sub

    Private Sub SaveDataQueries()
        ' The current query joins the store when it is new and has a source, named after its data
        ' (numbered when that name is taken) and stamped with its creator and date; its modifier and
        ' date are stamped; then the store's queries are saved.
        Dim queries As DataCommandQueries = DataAssetStore.DataCommandQueries
        Dim query As MIROVAN.DataAssetEngine.DataCommandQuery = DataCommandQuery
        ' Nothing is saved without a current query.
        If query Is Nothing Then Return
        If Not queries.Contains(query) Then
            ' A new query with no connection string is neither added, stamped nor saved.
            If String.IsNullOrEmpty(query.ConnectionString) Then Return
            If String.IsNullOrEmpty(query.QueryName) Then
                ' The default name comes from a data source made from the query's result type and
                ' connection string.
                Dim name As String = New MIROVAN.DataEngine.Core.DataSource(query.ResultDataType, query.ConnectionString).Name
                query.QueryName = name
                ' Example: with Orders and Orders 2 taken, the loop tries Orders 2, then Orders 3
                ' and stops; numbering starts at 2, so no name ends in 1. A name the query already
                ' has is not checked.
                Dim number As Integer = 1
                While queries.Any(Function(q) q.QueryName = query.QueryName)
                    number += 1
                    query.QueryName = name & " " & number
                End While
            End If
            ' Creator and date are set once, when the query joins the store; Now is local time.
            query.CreatedBy = Environment.UserName
            query.CreatedDate = Now
            queries.Add(query)
        End If
        ' Every save stamps the modifier, for new and existing queries alike, and then all the
        ' store's queries are saved.
        query.ModifiedBy = Environment.UserName
        query.ModifiedDate = Now
        DataAssetStore.SaveDataCommandQueries()
    End Sub

    Private Sub ResetDataQueries()

    End Sub

    Private Sub ExportDataOutputs()

    End Sub

    Private Sub ImportDataOutputs()

    End Sub

    Private Sub UpdateDataViews(Optional refresh As Boolean = False, Optional plan As MIROVAN.DataAssetEngine.DataExecutionPlan = Nothing)
        ' Each results page shows the current query's results (a plan's, after its run) in its own form.
        Dim query As Object = If(plan, DataCommandQuery)
        ' A plan's run takes its data only from its output XML below; without output data the
        ' grids are cleared while the text pages show the plan's results.
        Dim data As Object = If(plan Is Nothing AndAlso DataCommandQuery IsNot Nothing, DataCommandQuery.ResultData, Nothing)
        If plan IsNot Nothing AndAlso plan.HasOutputData() Then
            data = New DataSet
            ' The schema is read before the data, so the columns get their declared types instead
            ' of ones inferred from the XML.
            DirectCast(data, DataSet).ReadXmlSchema(New System.IO.StringReader(plan.ResultXSD))
            DirectCast(data, DataSet).ReadXml(New System.IO.StringReader(plan.ResultXML))
        End If
        Dim table As DataTable = TryCast(data, DataTable)
        ' A data set shows its first table in the table grid, while the set grid gets the whole
        ' set or table.
        If table Is Nothing AndAlso TypeOf data Is DataSet AndAlso DirectCast(data, DataSet).Tables.Count > 0 Then table = DirectCast(data, DataSet).Tables(0)
        DataBindingSource.DataSource = table
        ' Under Mono the grid shows its binding source's new table only when it is bound anew.
        DataTableResultsGrid.DataSource = Nothing
        DataTableResultsGrid.DataSource = DataBindingSource
        DataSetResultsGrid.DataSource = data
        ' Example: no table gives "0 Rows".
        ResultsRowCountLabel.Text = If(table Is Nothing, 0, table.Rows.Count) & " Rows"
        ' With neither plan nor query, every text page and viewer is set to blank.
        XmlDataResultsControl.Text = If(query Is Nothing, "", query.ResultXML)
        CsvDataResultsWrapper.Text = If(query Is Nothing, "", query.ResultCSV)
        JsonDataResultsReport.Text = If(query Is Nothing, "", query.ResultJSon)
        XmlDataSchemaControl.Text = If(query Is Nothing, "", query.ResultXSD)
        HtmlReportViewerControl.LoadContent(If(query Is Nothing, "", query.GetHTMLReport()))
        RssDataReportViewer.LoadContent(If(query Is Nothing, "", query.GetRSSFeed()))
    End Sub

    Private Sub ShowStatusMessage(Optional message As String = "")
        ' The status bar shows the message, and the Messages page keeps it.
        ToolStripStatusLabel.Text = message
        ' An empty message clears the status bar and adds nothing to the log; calling with no
        ' argument does this.
        If message <> "" Then MessageLogTextEditor.Text &= message & Environment.NewLine
    End Sub

    Private Sub SetDataPanelVisible(Optional visible As Boolean = False)

    End Sub

    Private Sub SetReportExplorerVisible(Optional visible As Boolean = False)

    End Sub

    Private Sub SetDataStoreSelection(Optional selected As Boolean = False)

    End Sub

    Private Function AddTreeNode(ByRef treeView As TreeView, key As String, parentNode As TreeNode) As TreeNode
        ' The node of that key, made under the parent (or at the top) when it is not there yet.
        Dim node As TreeNode = FindTreeNode(treeView, key, parentNode)
        If node Is Nothing Then
            ' The key serves as the node's name, text, image and selected image.
            node = If(parentNode Is Nothing, treeView.Nodes, parentNode.Nodes).Add(key, key, key, key)
        End If
        Return node
    End Function

    Private Function FindTreeNode(ByRef treeView As TreeView, key As String, parentNode As TreeNode) As TreeNode
        Dim nodes As TreeNodeCollection = If(parentNode Is Nothing, treeView.Nodes, parentNode.Nodes)
        Return If(nodes.ContainsKey(key), nodes(key), Nothing)
    End Function

    Private Function AddTreeNodeWithData(ByRef treeView As TreeView, key As String, text As String, imageKey As String, tag As Object, Optional data As Object = Nothing) As TreeNode
        ' data is the parent node, when one is given.
        Dim parentNode As TreeNode = TryCast(data, TreeNode)
        ' imageKey sets both the image and the selected image.
        Dim node As TreeNode = If(parentNode Is Nothing, treeView.Nodes, parentNode.Nodes).Add(key, text, imageKey, imageKey)
        node.Tag = tag
        Return node
    End Function

#End Region

#End Region

End Class

#End Region
