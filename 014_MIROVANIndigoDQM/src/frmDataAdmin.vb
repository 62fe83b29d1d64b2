<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDataAdmin
    Inherits System.Windows.Forms.Form

    'Form Components
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Holds the non-visual components created in this region; disposing the container disposes
    ''' every component added to it. The Windows Forms designer rewrites these declarations whenever
    ''' the form is saved in it, so hand edits in this region can be overwritten.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents MainSplitContainer As SplitContainer
    ''' <summary>
    ''' Shadows hides Form.MainMenuStrip rather than overriding it. Code that reaches this window
    ''' through a Form-typed reference, including the framework's own menu handling, reads the base
    ''' property and not this field, so the two agree only if the base property is assigned as well.
    ''' </summary>
    Friend Shadows WithEvents MainMenuStrip As MenuStrip
    Friend WithEvents FileMenu As ToolStripMenuItem
    Friend WithEvents FileNewMenu As ToolStripMenuItem
    Friend WithEvents FileNewDataQueryMenu As ToolStripMenuItem
    Friend WithEvents FileNewItemMenu As ToolStripMenuItem
    Friend WithEvents FileEditMenu As ToolStripMenuItem
    Friend WithEvents FileDeleteMenu As ToolStripMenuItem
    Friend WithEvents mnuFileImportSeparator As ToolStripSeparator
    Friend WithEvents mnuFileItemSaveSeparator As ToolStripSeparator
    Friend WithEvents FileBackupStoreSeparator As ToolStripSeparator
    Friend WithEvents FilePrintPreviewMenu As ToolStripMenuItem
    Friend WithEvents FilePrintMenu As ToolStripMenuItem
    Friend WithEvents FilePageSetupMenu As ToolStripMenuItem
    Friend WithEvents FileItemSeparator13 As ToolStripSeparator
    Friend WithEvents FileCloseMenu As ToolStripMenuItem
    Friend WithEvents EditMenu As ToolStripMenuItem
    Friend WithEvents mnuEditCopy As ToolStripMenuItem
    Friend WithEvents EditCopyMoveSeparator As ToolStripSeparator
    Friend WithEvents EditSelectAllMenu As ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As ToolStripSeparator
    Friend WithEvents SearchDataQueriesMenu As ToolStripMenuItem
    Friend WithEvents ViewMainMenu As ToolStripMenuItem
    Friend WithEvents ViewItemSeparator1 As ToolStripMenuItem
    Friend WithEvents ViewRefreshMenu As ToolStripMenuItem
    Friend WithEvents ToolsMenu As ToolStripMenuItem
    ''' <summary>
    ''' These image lists are Public, so code outside this assembly may refer to them and renaming
    ''' them breaks those callers. Images are found by index or key, so reordering a list changes
    ''' what an existing index shows.
    ''' </summary>
    Public WithEvents TreeViewImageList As System.Windows.Forms.ImageList
    Public WithEvents SmallIconImageList As System.Windows.Forms.ImageList
    Public WithEvents LargeIconImageList As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemCountStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpMenu As ToolStripMenuItem
    Friend WithEvents HelpContentsMenu As ToolStripMenuItem
    Friend WithEvents HelpIndexMenu As ToolStripMenuItem
    Friend WithEvents HelpSearchMenu As ToolStripMenuItem
    Friend WithEvents HelpItemSeparator4 As ToolStripSeparator
    Friend WithEvents HelpReadMeMenu As ToolStripMenuItem
    Friend WithEvents HelpTechSupportMenu As ToolStripMenuItem
    Friend WithEvents HelpMirovanMenu As ToolStripMenuItem
    Friend WithEvents HelpItemSeparator8 As ToolStripSeparator
    Friend WithEvents HelpHardwareIdMenu As ToolStripMenuItem
    Friend WithEvents HelpLicenseInfoMenu As ToolStripMenuItem
    Friend WithEvents HelpSeparator8 As ToolStripSeparator
    Friend WithEvents HelpAboutMenu As ToolStripMenuItem
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteQueryToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StopExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResultsSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackupToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miniToolStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents QuerySplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents OutputSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ViewTextContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewTextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTextSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewTextSelectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTextSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewTextPrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTextPrintPreviewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditTextCutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditTextSelectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditTextPrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextPrintPreviewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextPasteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextDeleteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryEditSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents QueryTabControl As System.Windows.Forms.TabControl
    Friend WithEvents QueryTextTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ExecutionLogTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ExecutionLogListView As MIROVAN.EnhControls.EnhListView
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TreeContextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextExportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextRefreshMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextCancelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextPropertiesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextNewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDataQueryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDataFolderMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextEditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextDeleteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LogContextMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsReportViewerMenu As ToolStripMenuItem
    Friend WithEvents ToolsErrorLogMenu As ToolStripMenuItem
    Friend WithEvents FileSaveMenu As ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog throws ArgumentException when neither PageSettings nor Document has been set.
    ''' Assigning Document also fills PageSettings from the document's DefaultPageSettings.
    ''' </summary>
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents SearchDataQueriesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LogExportMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogExportMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogPropertiesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsSettingsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExplorerTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DataQueriesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DataQueriesTreeView As System.Windows.Forms.TreeView
    Friend WithEvents DataSourcesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileNewDataSourceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSourcesTreeView As System.Windows.Forms.TreeView
    Friend WithEvents NewDataSourceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyResultsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseStatusLabel As System.Windows.Forms.Label
    Friend WithEvents PropertiesToolStripButtonMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DataViewTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ResultsTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DataResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents XmlResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents CsvResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents HtmlResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DataReportTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessageLogTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ResultsStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataReportsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileNewDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataReportsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents NewDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyItemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataExecutionPlansTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DataExecutionPlansTreeView As System.Windows.Forms.TreeView
    Friend WithEvents FileNewDataExecutionPlanMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewExecutionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenCsvLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CsvOpenLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenCsvButton As System.Windows.Forms.Button
    Friend WithEvents ToolsQueryDesignerMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RssResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileExitMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents XmlDataResultsControl As ICSharpCode.XmlEditor.XmlEditorControl
    Public WithEvents CsvDataResultsWrapper As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents ViewExecutionSchedulesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewExecutionSchedulesSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileBackupDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileExportWizardMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileImportWizardMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExecuteRunMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteSaveMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteSelectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecutePrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutePrintPreviewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataExecuteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSaveReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveHtmlMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataStopMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextExecuteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataGridContextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextSelectAllMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextPrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsContentEditorMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The legacy DataGrid can bind to a whole DataSet and move between its tables and relations.
    ''' The DataGridView-based grid below shows only one table or list at a time.
    ''' </summary>
    Friend WithEvents DataSetResultsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ResultsRowCountLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WaitDialControl As MIROVAN.EnhControls.WaitDial
    Friend WithEvents ToolsExpressionEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenRssReportButton As System.Windows.Forms.Button
    Friend WithEvents ToolsXQueryDesignerMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XQuerySeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Filter and Sort take effect only when the underlying list supports filtering and sorting, as
    ''' a DataView does.
    ''' </summary>
    Friend WithEvents DataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ResultTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HrLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' AdvancedDataGridView derives from DataGridView, so it binds one table or list at a time
    ''' through DataSource and DataMember.
    ''' </summary>
    Friend WithEvents DataTableResultsGrid As ADGV.AdvancedDataGridView
    Friend WithEvents ToolsSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenXmlLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenXmlButton As System.Windows.Forms.Button
    Friend WithEvents XQueryButton As System.Windows.Forms.Button
    Friend WithEvents MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MainPropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataStoreLabel As System.Windows.Forms.Label
    Friend WithEvents DataSetTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataSourcePropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataSourceLabel As System.Windows.Forms.Label
    Friend WithEvents DataTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataTablePropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataTableLabel As System.Windows.Forms.Label
    Friend WithEvents TitleBarPanel As System.Windows.Forms.Panel
    Friend WithEvents TitleBarLabel As System.Windows.Forms.Label
    Friend WithEvents TreeContextConnectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsConnectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so its handler must not touch controls. ProgressChanged
    ''' and RunWorkerCompleted are raised back on the UI thread when RunWorkerAsync was called from
    ''' it. RunWorkerAsync throws InvalidOperationException while IsBusy is True. CancelAsync only
    ''' sets CancellationPending, which DoWork must poll. CancelAsync throws unless
    ''' WorkerSupportsCancellation is True, and ReportProgress throws unless WorkerReportsProgress
    ''' is True.
    ''' </summary>
    Friend WithEvents ExecuteBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolsSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HtmlReportPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportSeparator As ToolStripSeparator
    Friend WithEvents DataStoresToolStripButton As ToolStripButton
    Friend WithEvents QueryDesignerToolStripButton As ToolStripButton
    Friend WithEvents ViewReportingModeMenu As ToolStripMenuItem
    Friend WithEvents DataViewSeparator As ToolStripSeparator
    Friend WithEvents ReportingViewToolStripButton As ToolStripButton
    Friend WithEvents DataReportTableLayoutPanel As TableLayoutPanel
    Friend WithEvents DataReportOpenLayout As TableLayoutPanel
    Friend WithEvents RefreshReportButton As Button
    Friend WithEvents PreviewReportButton As Button
    Friend WithEvents AutoSizeGridMenu As ToolStripMenuItem
    Friend WithEvents ViewAutoSizeColumnHeaderMenu As ToolStripMenuItem
    Friend WithEvents ViewAutoSizeCellWidthMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator38 As ToolStripSeparator
    Friend WithEvents ReloadToolStripButton As ToolStripButton
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FileSaveSeparatorItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataSourceSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextRestoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileRestoreDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsXmlEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SearchSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncryptTextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EncryptDataToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackupDataSourceToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDataClearResults As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MessageLogTextEditor As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents CheckToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataTestMenu As ToolStripMenuItem
    Friend WithEvents DataCheckMenu As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents RefreshHtmlReportButton As Button
    Friend WithEvents OpenHtmlReportButton As Button
    Friend WithEvents TextOpenMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator45 As ToolStripSeparator
    Friend WithEvents OpenXQueryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateSoftwareMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsVbsEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsTextEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataSchemaTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents XmlDataSchemaControl As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OpenXsdButton As System.Windows.Forms.Button
    Friend WithEvents mnuFileSaveSchema As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteToolStripMenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JsonResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents JsonDataResultsReport As MIROVAN.EnhControls.TextReport
    ''' <summary>
    ''' The threading rules of ExecuteBackgroundWorker apply here too.
    ''' </summary>
    Friend WithEvents LoadBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExportDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a Windows Forms timer: Tick runs on the UI thread between messages. Ticks therefore
    ''' never overlap each other or other UI handlers, and a slow Tick handler freezes the window.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents TreeContextMoveMenu As ToolStripMenuItem
    Friend WithEvents DeleteSeparator As ToolStripSeparator
    Friend WithEvents CopyToolStripButton As ToolStripButton
    Friend WithEvents MoveToolStripButton As ToolStripButton
    Friend WithEvents EditMoveMenu As ToolStripMenuItem
    Friend WithEvents ToolsXslEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataAdminMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataAdminSeparator As ToolStripSeparator
    Friend WithEvents ToolsDataConsoleMenu As ToolStripMenuItem
    Friend WithEvents DataConsoleToolStripButton As ToolStripButton
    Friend WithEvents SystemStatusToolStripButton As ToolStripButton
    Friend WithEvents ToolsHtmlEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsReportDesignerMenu As ToolStripMenuItem
    Friend WithEvents FileSystemStatusMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator1 As ToolStripSeparator
    Friend WithEvents ToolsSeparator13 As ToolStripSeparator
    Friend WithEvents FileSendMenu As ToolStripMenuItem
    Friend WithEvents FileSendQueryMenu As ToolStripMenuItem
    Friend WithEvents FileSendResultsMenu As ToolStripMenuItem
    Friend WithEvents DataBackupDataSourceMenu As ToolStripMenuItem
    Friend WithEvents DataRestoreDataSourceMenu As ToolStripMenuItem
    Friend WithEvents StoreNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so derived values
    ''' must be clamped. With a 0..100 range, 57 of 200 rows done gives 57 * 100 \ 200 = 28.
    ''' </summary>
    Friend WithEvents ExecuteProgressBar As ToolStripProgressBar
    Friend WithEvents QueryPanel As Panel
    Friend WithEvents QuerySplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents QueryStatusStrip As StatusStrip
    Friend WithEvents LineStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColumnStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents QueryLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents QueryTableLayoutPanel As TableLayoutPanel
    Friend WithEvents OpenQueryButton As Button
    Public WithEvents CommandTextReport As MIROVAN.EnhControls.TextReport
    Friend WithEvents QueryStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Tick follows the same UI-thread rules as RefreshTimer.
    ''' </summary>
    Friend WithEvents QueryBarTimer As System.Windows.Forms.Timer
    Friend WithEvents QuerySourceStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RssDataReportViewer As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    ''' <summary>
    ''' Tick follows the same UI-thread rules as RefreshTimer.
    ''' </summary>
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    Friend WithEvents FileSystemReportMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator21 As ToolStripSeparator
    Friend WithEvents ToolsSeparator39 As ToolStripSeparator
    Friend WithEvents ToolsPythonEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator48 As ToolStripSeparator
    Friend WithEvents FilePropertiesMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator2 As ToolStripSeparator
    Friend WithEvents ToolsImportMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator3 As ToolStripSeparator
    Friend WithEvents ViewResultsXmlMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator4 As ToolStripSeparator
    Friend WithEvents ViewResultsCsvMenu As ToolStripMenuItem
    Friend WithEvents ViewResultsJsonMenu As ToolStripMenuItem
    Friend WithEvents ViewResultsRssMenu As ToolStripMenuItem
    Friend WithEvents ViewResultsHtmlMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator12 As ToolStripSeparator
    Friend WithEvents ViewDataReportMenu As ToolStripMenuItem
    Friend WithEvents ViewResultsDataMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator33 As ToolStripSeparator
    Friend WithEvents DataFiltersMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextMenuOpen As ToolStripMenuItem
    Friend WithEvents ToolsSeparator34 As ToolStripSeparator
    Friend WithEvents DataFilterToolStripButton As ToolStripButton
    Friend WithEvents DataExportToolStripButton As ToolStripDropDownButton
    Friend WithEvents DataGridContextDataFilterMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator37 As ToolStripSeparator
    Friend WithEvents ToolsSeparator40 As ToolStripSeparator
    Friend WithEvents ToolsDataFilteringMenu As ToolStripMenuItem
    Friend WithEvents ViewCustomSizeCellWidthMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator41 As ToolStripSeparator
    Friend WithEvents DataGridContextExportMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportXmlMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportCsvMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportJsonMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportXlsxMenu As ToolStripMenuItem
    Friend WithEvents DataExportMenu As ToolStripMenuItem
    Friend WithEvents FileExportResultsMenu As ToolStripMenuItem
    Friend WithEvents FileExportXmlMenu As ToolStripMenuItem
    Friend WithEvents FileExportCsvMenu As ToolStripMenuItem
    Friend WithEvents FileExportJsonMenu As ToolStripMenuItem
    Friend WithEvents FileExportXlsxMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridXmlMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridCsvMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridJsonMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridXlsxMenu As ToolStripMenuItem
    Friend WithEvents ExportResultsToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsXmlToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsCsvToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsJsonToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsXlsxToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridXmlToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridCsvToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridJsonToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridXlsxToolStripButton As ToolStripMenuItem
    Public WithEvents XmlDataTreeView As MIROVAN.EnhControls.XMLTreeView
    Public WithEvents DataTreeImageList As ImageList
    Public WithEvents XmlDataTreeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents CopyXPathXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents XPathMenuItem1 As ToolStripMenuItem
    Friend WithEvents CopySelectedMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator49 As ToolStripSeparator
    Friend WithEvents FindXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator50 As ToolStripSeparator
    Friend WithEvents ExpandXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ExpandAllXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator51 As ToolStripSeparator
    Friend WithEvents CollapseXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents CollapseAllXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator52 As ToolStripSeparator
    Friend WithEvents RefreshXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator53 As ToolStripSeparator
    Friend WithEvents ToolsMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolsSeparator54 As ToolStripSeparator
    Friend WithEvents DataExportTreeViewMenu As ToolStripMenuItem
    Friend WithEvents DataExportXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents DataExportJsonTreeViewMenu As ToolStripMenuItem
    Friend WithEvents EncryptToolStripSeparator As ToolStripSeparator
    Friend WithEvents ToolsCsvEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsXsdEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator55 As ToolStripSeparator
    Friend WithEvents ToolsDataTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsBase64ImageMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataViewEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsJsonEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsRtfEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator56 As ToolStripSeparator
    Friend WithEvents ToolsXsdDiagramsMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator57 As ToolStripSeparator
    Friend WithEvents ViewResultsTreeMenu As ToolStripMenuItem
    Friend WithEvents DataTreeContextOpenMenu As ToolStripMenuItem
    Friend WithEvents SecurityMenu As ToolStripMenuItem
    Friend WithEvents SecurityEncryptionToolMenu As ToolStripMenuItem
    Friend WithEvents SecurityDecryptionToolMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator58 As ToolStripSeparator
    Friend WithEvents SecurityAesSettingsMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator32 As ToolStripSeparator
    Friend WithEvents ToolsDrawingDesignerMenu As ToolStripMenuItem
    Friend WithEvents ToolsTextComparerMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator59 As ToolStripSeparator
    Friend WithEvents ToolsSeparator60 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator61 As ToolStripSeparator
    Friend WithEvents LogContextListFindMenu As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OpenJsonQueryButton As Button
    Friend WithEvents OpenJsonButton As Button
    Friend WithEvents ToolsJsonQueryDesignerMenu As ToolStripMenuItem
    Friend WithEvents OpenJsonQueryMenu As ToolStripMenuItem
    Friend WithEvents DataOpenXQueryMenu As ToolStripMenuItem
    Friend WithEvents DataOpenJsonQueryMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator62 As ToolStripSeparator
    Friend WithEvents ToolsSeparator63 As ToolStripSeparator
    Friend WithEvents TreeFindMenu As ToolStripMenuItem
    Friend WithEvents ToolsReportExplorerMenu As ToolStripMenuItem
    Friend WithEvents ViewReportExplorerMenu As ToolStripMenuItem
    Friend WithEvents ReportExplorerToolStripButton2 As ToolStripButton
    Friend WithEvents ToolsSeparator64 As ToolStripSeparator
    Friend WithEvents DataGridContextReportExplorerMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator65 As ToolStripSeparator
    Friend WithEvents ReportExplorerXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator66 As ToolStripSeparator
    Friend WithEvents ToolsSeparator67 As ToolStripSeparator
    Friend WithEvents PasswordManagementToolStripButton2 As ToolStripButton
    Friend WithEvents ToolsXmlExplorerMenu As ToolStripMenuItem
    Friend WithEvents ToolsDigitalStopwatchMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator68 As ToolStripSeparator
    Friend WithEvents SecurityFileEncryptionToolMenu As ToolStripMenuItem
    Friend WithEvents ToolsWebScrapingDesignerMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataSheetsEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsTextCleanerMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataOutputsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DataOutputsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents NewDataOutputMenu As ToolStripMenuItem
    Friend WithEvents FileNewDataOutputMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator70 As ToolStripSeparator
    Friend WithEvents ToolsPdfViewerMenu As ToolStripMenuItem
    Friend WithEvents ManagementMenu As ToolStripMenuItem
    Friend WithEvents ManagementFilePackageMenu As ToolStripMenuItem
    Friend WithEvents ManagementPasswordMenu As ToolStripMenuItem
    Friend WithEvents ToolsUtilityTextEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator69 As ToolStripSeparator
    Friend WithEvents RssFeedsMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator71 As ToolStripSeparator
    Friend WithEvents ToolsDataStoreSourceMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataStoresMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As ToolStripSeparator
#End Region

    Private ComponentGuid As System.Guid
    Private IsLoaded As Boolean
    ''' <summary>
    ''' Short holds only -32,768 to 32,767. Assigning a larger Integer raises OverflowException
    ''' while integer overflow checks are on, as they are by default.
    ''' </summary>
    Private ScrollOffsetX As Short
    Private ScrollOffsetY As Short
    Private IsScrolling As Boolean
    Private IsDirty As Boolean
    ''' <summary>
    ''' This is Nothing until a mouse event has been stored, so readers must check for Nothing
    ''' first.
    ''' </summary>
    Private LastMouseEventArgs As System.Windows.Forms.MouseEventArgs
    Private CurrentExecuteStatus As MIROVAN.DataAssetEngine.ExecuteStatus
    ''' <summary>
    ''' This starts as Color.Empty until assigned. IsEmpty is True for that value, and it paints as
    ''' fully transparent.
    ''' </summary>
    Private HighlightColor As System.Drawing.Color
    Private CurrentDataSourceConnection As MIROVAN.DataAssetEngine.DataSourceConnection
    Private CurrentDataReport As MIROVAN.DataAssetEngine.DataReport
    Private CurrentDataOutput As MIROVAN.DataAssetEngine.DataOutput
    Private CurrentDataFolder As MIROVAN.DataAssetEngine.DataFolder
    ''' <summary>
    ''' Reassigning a WithEvents field detaches the Handles-clause handlers from the old object and
    ''' attaches them to the new one. Setting it to Nothing detaches them, so these handlers always
    ''' follow whichever query is current.
    ''' </summary>
    Friend WithEvents DataCommandQuery As MIROVAN.DataAssetEngine.DataCommandQuery
    ''' <summary>
    ''' The WithEvents rule of DataCommandQuery applies here: handlers follow whichever execution
    ''' plan is assigned.
    ''' </summary>
    Friend WithEvents DataExecutionPlan As MIROVAN.DataAssetEngine.DataExecutionPlan
    Private DataCommandLog As MIROVAN.DataAssetEngine.DataCommandLog
    Private DataExecutionPlanLog As MIROVAN.DataAssetEngine.DataExecutionPlanLog
    Private IsQueryModified As Boolean
    Private IsReportModified As Boolean
    Private IsTreeLoaded As Boolean
    Private IsSchemaLoaded As Boolean
    Private IsConnected As Boolean
    Private IsReportLoaded As Boolean
    Private IsLogVisible As Boolean
    Private IsSearchActive As Boolean
    Private CurrentSchedule As MIROVAN.DataAssetEngine.DataScheduleBase
    ''' <summary>
    ''' These file names start as Nothing, not an empty string. VB's = operator treats Nothing and
    ''' "" as equal, but members such as Length throw NullReferenceException on Nothing.
    ''' String.IsNullOrEmpty covers both cases.
    ''' </summary>
    Private QueryFileName As String
    Private ReportFileName As String
    ''' <summary>
    ''' This holds DialogResult.None until assigned.
    ''' </summary>
    Private DialogResultValue As System.Windows.Forms.DialogResult
    Private ReportViewerDialog As MIROVAN.DataAssetDesigner.ReportViewerDialog
    ''' <summary>
    ''' Both are Nothing until created, so they must exist before printing starts or before they are
    ''' handed to PageSetupDialog.
    ''' </summary>
    Private PrintDocument As System.Drawing.Printing.PrintDocument
    Private PrinterSettings As System.Drawing.Printing.PrinterSettings
    Private DataExportForm As MIROVAN.DataAssetDesigner.DataExportForm
    Private SearchTextForm As MIROVAN.DataAssetDesigner.frmSearchText
    Private SearchTextFormSecondary As MIROVAN.DataAssetDesigner.frmSearchText
    ''' <summary>
    ''' Being WithEvents, handlers declared with Handles DataProcessing2 move with whatever object
    ''' is assigned here.
    ''' </summary>
    Friend WithEvents DataProcessing2 As MIROVAN.DataAssetEngine.DataProcessing
    Private IsProcessing As Boolean
    ''' <summary>
    ''' These are public fields, not properties. Any caller may change them at any time, with no
    ''' validation and no notice to this form.
    ''' </summary>
    Public ReportingView As Boolean
    Public SQLReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    ''' <summary>
    ''' Only HtmlReportViewerControl, of this same type, is WithEvents. Events of DRSReportViewer
    ''' need AddHandler, and RemoveHandler when the instance is replaced.
    ''' </summary>
    Public DRSReportViewer As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    Friend WithEvents HtmlReportViewerControl As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    Private ReportTitle As String
    Private ReportPath As String
    Friend WithEvents ExecutionProgressForm As frmExecutionProgress
    ''' <summary>
    ''' These report settings are public fields like ReportingView, so they carry the same lack of
    ''' validation and change notice.
    ''' </summary>
    Public ReportType As MIROVAN.DataAssetEngine.DataReport.ReportTypes
    Public ReportSource As MIROVAN.DataAssetEngine.DataStore.ResourceSources
    Public ReportFile As String
    Public ReportRDL As String
    Private CurrentDataViews As DataViews
    ''' <summary>
    ''' If an object assigned to one of these three fields lives longer than this form, its events
    ''' keep the form reachable through the handlers. The form stays reachable until the field is
    ''' set to Nothing, which also detaches those handlers.
    ''' </summary>
    Friend WithEvents SettingsConfiguration As MIROVAN.IndigoDQM.Configuration.Settings
    Friend WithEvents EventSinkHandler As MIROVAN.DataAssetEngine.EventSink
    Friend WithEvents AppEventsHandler As AppEvents

End Class
