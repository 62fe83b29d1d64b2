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
    ''' <summary>
    ''' Controls.Add order in InitializeComponent decides docking. Docked controls are laid out from
    ''' the end of the Controls collection backward, so MainMenuStrip (added last) takes the top
    ''' edge first. StatusBarStrip takes the bottom, then MainToolStrip and TitleBarPanel stack
    ''' under the menu, and this container fills what is left. Changing the Add order moves the
    ''' bars. Panel1 holds the explorer, 280 pixels wide, and Panel2 holds QuerySplitContainerMain.
    ''' </summary>
    Friend WithEvents MainSplitContainer As SplitContainer
    ''' <summary>
    ''' Shadows hides Form.MainMenuStrip rather than overriding it. Code that reaches this window
    ''' through a Form-typed reference, including the framework's own menu handling, reads the base
    ''' property and not this field, so the two agree only if the base property is assigned as well.
    ''' </summary>
    Friend Shadows WithEvents MainMenuStrip As MenuStrip
    ''' <summary>
    ''' The dropdown shows its items in the order of its DropDownItems.AddRange call, not in
    ''' declaration order. "&amp;File" gives Alt+F, and no other top-level menu uses F.
    ''' </summary>
    Friend WithEvents FileMenu As ToolStripMenuItem
    ''' <summary>
    ''' Offers Data Query, Data Source, Data Report, Data Execution Plan and Data Output.
    ''' TreeContextNewMenu offers the same five plus Folder.
    ''' </summary>
    Friend WithEvents FileNewMenu As ToolStripMenuItem
    Friend WithEvents FileNewDataQueryMenu As ToolStripMenuItem
    Friend WithEvents FileNewItemMenu As ToolStripMenuItem
    Friend WithEvents FileEditMenu As ToolStripMenuItem
    Friend WithEvents FileDeleteMenu As ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this separator sits between Export Grid and Export Wizard in the File
    ''' menu.
    ''' </summary>
    Friend WithEvents mnuFileImportSeparator As ToolStripSeparator
    ''' <summary>
    ''' Sits between Properties and Save in the File menu.
    ''' </summary>
    Friend WithEvents mnuFileItemSaveSeparator As ToolStripSeparator
    ''' <summary>
    ''' Sits between Import Data Store and Backup Data Store.
    ''' </summary>
    Friend WithEvents FileBackupStoreSeparator As ToolStripSeparator
    ''' <summary>
    ''' In the File menu the print group shows Page Setup, Print Preview, Print, which differs from
    ''' the order of these declarations.
    ''' </summary>
    Friend WithEvents FilePrintPreviewMenu As ToolStripMenuItem
    Friend WithEvents FilePrintMenu As ToolStripMenuItem
    Friend WithEvents FilePageSetupMenu As ToolStripMenuItem
    ''' <summary>
    ''' Separates Print from System Status and System Report.
    ''' </summary>
    Friend WithEvents FileItemSeparator13 As ToolStripSeparator
    ''' <summary>
    ''' Close and Exit are the last two File items, after ToolsSeparator13, which sits in the File
    ''' menu despite its name.
    ''' </summary>
    Friend WithEvents FileCloseMenu As ToolStripMenuItem
    ''' <summary>
    ''' Shows Copy, a separator, Move, Select All, a separator, Search and Properties. Alt+E opens
    ''' it. Inside it C, M, A, S and R are distinct access keys.
    ''' </summary>
    Friend WithEvents EditMenu As ToolStripMenuItem
    Friend WithEvents mnuEditCopy As ToolStripMenuItem
    ''' <summary>
    ''' Sits between Copy and Move.
    ''' </summary>
    Friend WithEvents EditCopyMoveSeparator As ToolStripSeparator
    Friend WithEvents EditSelectAllMenu As ToolStripMenuItem
    ''' <summary>
    ''' Sits between Select All and Search Data Queries.
    ''' </summary>
    Friend WithEvents _mnuEditItem_5 As ToolStripSeparator
    ''' <summary>
    ''' Does the same job as SearchDataQueriesToolStripButton, whose text is just "Search".
    ''' </summary>
    Friend WithEvents SearchDataQueriesMenu As ToolStripMenuItem
    ''' <summary>
    ''' Lists Data, Tree, XML, CSV, JSON, RSS, HTML and Report results, then Grid Columns, Reporting
    ''' View, Report Explorer, Execution Schedules and Refresh, with separators between groups.
    ''' </summary>
    Friend WithEvents ViewMainMenu As ToolStripMenuItem
    Friend WithEvents ViewItemSeparator1 As ToolStripMenuItem
    ''' <summary>
    ''' Last item of the View menu, after ToolsSeparator38.
    ''' </summary>
    Friend WithEvents ViewRefreshMenu As ToolStripMenuItem
    ''' <summary>
    ''' The longest dropdown. Connect comes first, then data administration tools, designers, report
    ''' tools, the editors, utilities, feeds and error log, and finally Check for Updates and
    ''' Settings.
    ''' </summary>
    Friend WithEvents ToolsMenu As ToolStripMenuItem
    ''' <summary>
    ''' These image lists are Public, so code outside this assembly may refer to them and renaming
    ''' them breaks those callers. Images are found by index or key, so reordering a list changes
    ''' what an existing index shows.
    ''' </summary>
    Public WithEvents TreeViewImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' 16x16 at 32-bit colour. It serves as ExecutionLogListView's SmallImageList, and images added
    ''' to it are scaled to that size.
    ''' </summary>
    Public WithEvents SmallIconImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' 32x32. It is the log list's LargeImageList, which a Details view does not draw. It matters
    ''' only if the list's View changes.
    ''' </summary>
    Public WithEvents LargeIconImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The Filter holds four description|pattern pairs, and FilterIndex is 1-based: 1 is XML, 2
    ''' CSV, 3 JSON and 4 All files. To preselect CSV, FilterIndex must be 2.
    ''' </summary>
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemCountStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Contents, Index and Search come first, then Read Me, Technical Support and the web link,
    ''' then Hardware ID and License Information, then About.
    ''' </summary>
    Friend WithEvents HelpMenu As ToolStripMenuItem
    Friend WithEvents HelpContentsMenu As ToolStripMenuItem
    Friend WithEvents HelpIndexMenu As ToolStripMenuItem
    Friend WithEvents HelpSearchMenu As ToolStripMenuItem
    ''' <summary>
    ''' Separates the help topics from Read Me.
    ''' </summary>
    Friend WithEvents HelpItemSeparator4 As ToolStripSeparator
    Friend WithEvents HelpReadMeMenu As ToolStripMenuItem
    Friend WithEvents HelpTechSupportMenu As ToolStripMenuItem
    Friend WithEvents HelpMirovanMenu As ToolStripMenuItem
    ''' <summary>
    ''' HelpItemSeparator8 and HelpSeparator8 are two different objects, both in the Help menu. The
    ''' first sits before Hardware ID, the second before About.
    ''' </summary>
    Friend WithEvents HelpItemSeparator8 As ToolStripSeparator
    Friend WithEvents HelpHardwareIdMenu As ToolStripMenuItem
    Friend WithEvents HelpLicenseInfoMenu As ToolStripMenuItem
    Friend WithEvents HelpSeparator8 As ToolStripSeparator
    Friend WithEvents HelpAboutMenu As ToolStripMenuItem
    ''' <summary>
    ''' Docked Top with a hidden grip and CanOverflow False. Items that do not fit the width are not
    ''' shown, and there is no overflow chevron to reach them. Every button here uses
    ''' DisplayStyle.Text, so any Image assigned to one is not drawn.
    ''' </summary>
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Text-only, like every button on MainToolStrip. The toolbar order starts New, Edit, Save,
    ''' Delete, Copy, Move.
    ''' </summary>
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The toolbar counterpart of FileSaveMenu.
    ''' </summary>
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Despite its name, it separates Move from Print.
    ''' </summary>
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Despite its name, it separates Print Preview from Connect.
    ''' </summary>
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Sits after Connect and before Test, Check, Stop and Clear in the execution group, and
    ''' matches DataExecuteMenu.
    ''' </summary>
    Friend WithEvents ExecuteQueryToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The toolbar counterpart of DataStopMenu.
    ''' </summary>
    Friend WithEvents StopExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResultsSplitContainer As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Refresh and Reload sit together after BackupToolStripSeparator.
    ''' </summary>
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The last toolbar item, after OptionsSeparator and Options.
    ''' </summary>
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Separates Backup from Refresh.
    ''' </summary>
    Friend WithEvents BackupToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miniToolStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Orientation Horizontal stacks the panels: ExplorerTabControl on top, 380 of the 600 design
    ''' pixels, and the three property panels below.
    ''' </summary>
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
    ''' <summary>
    ''' Displays Cut, Copy, Paste and Delete in that order even though Paste and Delete are declared
    ''' last. AddRange sets the display order.
    ''' </summary>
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
    ''' <summary>
    ''' Page 0 is Query and page 1 is Execution Log, so SelectedIndex 1 shows the log.
    ''' </summary>
    Friend WithEvents QueryTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Holds QueryTableLayoutPanel, with the command text above the Open Query button.
    ''' </summary>
    Friend WithEvents QueryTextTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ExecutionLogTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Details view with FullRowSelect, so a click anywhere on a row selects the whole row. Its
    ''' right-click menu is LogContextMenu.
    ''' </summary>
    Friend WithEvents ExecutionLogListView As MIROVAN.EnhControls.EnhListView
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Shows "Open", the first entry of ListContextMenu.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListContextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListContextMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shared by all five explorer tree views. A handler has to read the strip's SourceControl to
    ''' learn which tree was right-clicked, since the menu items are the same objects for every
    ''' tree.
    ''' </summary>
    Friend WithEvents TreeContextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Shows "Copy". "Copy Item" (CopyItemMenu) follows it in the same menu.
    ''' </summary>
    Friend WithEvents TreeContextCopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextExportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextRefreshMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextCancelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextPropertiesMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Submenu of TreeContextMenu holding Data Query, Folder, Data Source, Data Report, Data
    ''' Execution Plan and Data Output.
    ''' </summary>
    Friend WithEvents TreeContextNewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDataQueryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDataFolderMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextEditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextDeleteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Attached to ExecutionLogListView. The numbers in the item names follow display order, not
    ''' declaration order: Item1 Open, Item2 Copy, Item4 Select All, Item5 Invert, Item7 Print,
    ''' Item8 Print Preview, Item10 Refresh. Find, the two exports and Properties follow.
    ''' </summary>
    Friend WithEvents LogContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LogContextMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shows "Open" and is first in LogContextMenu although it is declared after Item10.
    ''' </summary>
    Friend WithEvents LogContextMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogContextSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogContextMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sits between Report Explorer and ToolsSeparator1 in the Tools menu.
    ''' </summary>
    Friend WithEvents ToolsReportViewerMenu As ToolStripMenuItem
    ''' <summary>
    ''' Follows RSS Feeds, before ToolsSeparator14 and Check for Updates.
    ''' </summary>
    Friend WithEvents ToolsErrorLogMenu As ToolStripMenuItem
    ''' <summary>
    ''' "&amp;Save" sits after the item-edit group, behind mnuFileItemSaveSeparator.
    ''' </summary>
    Friend WithEvents FileSaveMenu As ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog throws ArgumentException when neither PageSettings nor Document has been set.
    ''' Assigning Document also fills PageSettings from the document's DefaultPageSettings.
    ''' </summary>
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    ''' <summary>
    ''' Text-only toolbar twin of SearchDataQueriesMenu, followed by SearchSeparator.
    ''' </summary>
    Friend WithEvents SearchDataQueriesToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LogExportMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogExportMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Last item of LogContextMenu, after the two export items.
    ''' </summary>
    Friend WithEvents LogPropertiesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsSeparator15 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' "&amp;&amp;" in the text shows a single literal ampersand and sets no access key.
    ''' </summary>
    Friend WithEvents ToolsSettingsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Page order is Queries, Sources, Reports, Plans, Outputs, so index 0 is Queries and index 4
    ''' is Outputs. Every page holds one Fill-docked tree that shares TreeViewImageList and
    ''' TreeContextMenu.
    ''' </summary>
    Friend WithEvents ExplorerTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DataQueriesTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Image indexes on its nodes refer to TreeViewImageList, the list shared by all five trees.
    ''' </summary>
    Friend WithEvents DataQueriesTreeView As System.Windows.Forms.TreeView
    Friend WithEvents DataSourcesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileNewDataSourceMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' On page 1 (Sources). Its nodes use the same image indexes as the other trees.
    ''' </summary>
    Friend WithEvents DataSourcesTreeView As System.Windows.Forms.TreeView
    Friend WithEvents NewDataSourceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyResultsMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Added to TitleBarPanel after TitleBarLabel, so it docks first, taking a 200-pixel strip on
    ''' the right. The Fill label then gets the rest of the 26-pixel bar.
    ''' </summary>
    Friend WithEvents LicenseStatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its name, this is a menu item, the last one in the Edit menu, with access key R.
    ''' </summary>
    Friend WithEvents PropertiesToolStripButtonMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Pages are Results, Schema and Messages, indexes 0 to 2.
    ''' </summary>
    Friend WithEvents OutputTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Adds ResultsTabControl (Fill) before ResultsStatusStrip (Bottom), so the strip docks first
    ''' and the tabs fill the space above it.
    ''' </summary>
    Friend WithEvents DataViewTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Tabs draw along the bottom. Index order is Data 0, XML 1, CSV 2, JSON 3, RSS 4, HTML 5,
    ''' Report 6. The View menu has a Tree Results entry with no page of its own.
    ''' </summary>
    Friend WithEvents ResultsTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Stacks DataTableResultsGrid, DataSetResultsGrid, XmlDataTreeView and WaitDialControl. The
    ''' first three are Fill-docked and overlap, and only the first is visible at start. Showing
    ''' another means hiding the others.
    ''' </summary>
    Friend WithEvents DataResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents XmlResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents CsvResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents HtmlResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents DataReportTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MessageLogTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' SizingGrip is off, and it shows ResultsRowCountLabel, which starts as "0 Rows".
    ''' </summary>
    Friend WithEvents ResultsStatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Spring True gives it all spare width of StatusBarStrip. That pushes ExecuteProgressBar,
    ''' added after it, to the right edge.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataReportsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileNewDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' On page 2 (Reports) of ExplorerTabControl.
    ''' </summary>
    Friend WithEvents DataReportsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents NewDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' "Copy Item" follows "Copy" in TreeContextMenu, before the Execute and Connect group.
    ''' </summary>
    Friend WithEvents CopyItemMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataExecutionPlansTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' On page 3 (Plans) of ExplorerTabControl.
    ''' </summary>
    Friend WithEvents DataExecutionPlansTreeView As System.Windows.Forms.TreeView
    Friend WithEvents FileNewDataExecutionPlanMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewExecutionMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Attached to JsonDataResultsReport. Shows Open, Save, Copy, Select All, Print, Print Preview,
    ''' Cancel, Word Wrap and Properties, with separators.
    ''' </summary>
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
    ''' <summary>
    ''' Despite the Tools prefix, this is the "Word Wrap" entry of TextContextMenuStrip.
    ''' </summary>
    Friend WithEvents ToolsMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator20 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The "Properties..." entry closing TextContextMenuStrip.
    ''' </summary>
    Friend WithEvents ToolsMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenCsvLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Two columns by two rows. The CSV editor spans both columns of the 100% row. The button takes
    ''' the 106-pixel column of the 32-pixel row. On a 716-pixel-wide page the editor column gets
    ''' about 716 - 106 = 610 pixels, less borders.
    ''' </summary>
    Friend WithEvents CsvOpenLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Docked Fill in its 106x32 cell, so it always takes the cell's size.
    ''' </summary>
    Friend WithEvents OpenCsvButton As System.Windows.Forms.Button
    Friend WithEvents ToolsQueryDesignerMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RssResultsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FileExitMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Spans all three columns of OpenXmlLayoutPanel's top row.
    ''' </summary>
    Public WithEvents XmlDataResultsControl As ICSharpCode.XmlEditor.XmlEditorControl
    ''' <summary>
    ''' Spans both columns of CsvOpenLayoutPanel's top row.
    ''' </summary>
    Public WithEvents CsvDataResultsWrapper As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents ViewExecutionSchedulesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewExecutionSchedulesSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileBackupDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileExportWizardMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileImportWizardMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Attached to CommandTextReport. Opens with three Open entries (file, XQuery Designer, JSON
    ''' Query Designer), then Execute, Save, Copy, Select All, Print, Print Preview and Properties.
    ''' </summary>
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
    ''' <summary>
    ''' The "Properties..." entry closing ExecuteContextMenuStrip.
    ''' </summary>
    Friend WithEvents ExecuteToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Alt+D. Shows Execute, Stop, Test and Check, then the clear, filter and export results items,
    ''' the designers and the data-source backup items.
    ''' </summary>
    Friend WithEvents DataMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Access key E inside the Data menu, matching ExecuteQueryToolStripButton.
    ''' </summary>
    Friend WithEvents DataExecuteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSaveReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDataReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveHtmlMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Access key S inside the Data menu.
    ''' </summary>
    Friend WithEvents DataStopMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator22 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Sits after TreeContextSeparator4, paired with Connect, in the shared tree menu.
    ''' </summary>
    Friend WithEvents TreeContextExecuteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator28 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Shared by DataTableResultsGrid and DataSetResultsGrid, so handlers need SourceControl to
    ''' tell which grid opened it.
    ''' </summary>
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
    ''' <summary>
    ''' Starts as "0 Rows". It is the only item on ResultsStatusStrip.
    ''' </summary>
    Friend WithEvents ResultsRowCountLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Anchor None ties it to no edge, and it starts hidden. It is added after the Fill grids,
    ''' which puts it lowest in z-order, so it has to be brought to the front to show over a visible
    ''' grid.
    ''' </summary>
    Friend WithEvents WaitDialControl As MIROVAN.EnhControls.WaitDial
    Friend WithEvents ToolsExpressionEditorMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One column: RssDataReportViewer fills the 100% row, and TableLayoutPanel5 takes the 34-pixel
    ''' row below it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Puts OpenRssReportButton in a 106-pixel column on the right. The 100% column to its left
    ''' stays empty.
    ''' </summary>
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Docked Fill in its cell, so its size follows the 106-pixel column.
    ''' </summary>
    Friend WithEvents OpenRssReportButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Sits after JSON Query Designer's neighbours in the designer group of the Tools menu.
    ''' XQuerySeparator follows that group.
    ''' </summary>
    Friend WithEvents ToolsXQueryDesignerMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separates the query designers from the report tools.
    ''' </summary>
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
    ''' <summary>
    ''' Three columns (100%, 106, 106) by two rows. XmlDataResultsControl spans all three columns of
    ''' the top row. XQueryButton takes column 1 and OpenXmlButton column 2 of the 32-pixel bottom
    ''' row.
    ''' </summary>
    Friend WithEvents OpenXmlLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Docked Fill in column 2, the rightmost 106 pixels of the button row.
    ''' </summary>
    Friend WithEvents OpenXmlButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Docked Fill in column 1, left of OpenXmlButton.
    ''' </summary>
    Friend WithEvents XQueryButton As System.Windows.Forms.Button
    ''' <summary>
    ''' A 22-pixel label row above a 100% property-grid row. It shares SplitContainer5.Panel2 with
    ''' two Fill-docked panels that start hidden, so it is the one seen first.
    ''' </summary>
    Friend WithEvents MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' ToolbarVisible False hides the grid's sort and category toolbar.
    ''' </summary>
    Friend WithEvents MainPropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataStoreLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Same 22-pixel label over grid layout as MainTableLayoutPanel, but it starts with Visible
    ''' False.
    ''' </summary>
    Friend WithEvents DataSetTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Toolbar hidden, as on MainPropertyGrid.
    ''' </summary>
    Friend WithEvents DataSourcePropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataSourceLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Same layout again. It starts hidden.
    ''' </summary>
    Friend WithEvents DataTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataTablePropertyGrid As MIROVAN.EnhPropertyGrid.EnhPropertyGrid
    Friend WithEvents DataTableLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Docked Top at 26 pixels high on ControlDark. Both of its labels draw in HighlightText
    ''' colour.
    ''' </summary>
    Friend WithEvents TitleBarPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Docked Fill, with bold 9.75-point text aligned middle-left.
    ''' </summary>
    Friend WithEvents TitleBarLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Connect is offered in three places: this tree menu item, ToolsConnectMenu and
    ''' ConnectToolStripButton.
    ''' </summary>
    Friend WithEvents TreeContextConnectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsConnectMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' First button of the toolbar's execution group.
    ''' </summary>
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
    ''' <summary>
    ''' Holds HtmlReportViewerControl docked Fill. It spans all three columns of TableLayoutPanel6's
    ''' top row.
    ''' </summary>
    Friend WithEvents HtmlReportPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Separates the filter and export buttons from Search.
    ''' </summary>
    Friend WithEvents ExportSeparator As ToolStripSeparator
    ''' <summary>
    ''' Sits with Query Designer, Data Tools, Reporting View, Report Explorer, Passwords and System
    ''' Status after SearchSeparator.
    ''' </summary>
    Friend WithEvents DataStoresToolStripButton As ToolStripButton
    Friend WithEvents QueryDesignerToolStripButton As ToolStripButton
    ''' <summary>
    ''' Shares its "Reporting View" text with ReportingViewToolStripButton.
    ''' </summary>
    Friend WithEvents ViewReportingModeMenu As ToolStripMenuItem
    Friend WithEvents DataViewSeparator As ToolStripSeparator
    ''' <summary>
    ''' Text-only toolbar twin of ViewReportingModeMenu.
    ''' </summary>
    Friend WithEvents ReportingViewToolStripButton As ToolStripButton
    ''' <summary>
    ''' One column with a 100% row over a 34-pixel row. Only the bottom row gets a control here, so
    ''' anything meant to show above the buttons has to be added to cell (0, 0).
    ''' </summary>
    Friend WithEvents DataReportTableLayoutPanel As TableLayoutPanel
    ''' <summary>
    ''' Refresh sits in column 1 and Preview in column 2, each 106 pixels wide, right of a 100%
    ''' spacer column.
    ''' </summary>
    Friend WithEvents DataReportOpenLayout As TableLayoutPanel
    Friend WithEvents RefreshReportButton As Button
    Friend WithEvents PreviewReportButton As Button
    ''' <summary>
    ''' "Grid Columns" submenu of View holding the header-size, cell-width and custom-width items.
    ''' </summary>
    Friend WithEvents AutoSizeGridMenu As ToolStripMenuItem
    Friend WithEvents ViewAutoSizeColumnHeaderMenu As ToolStripMenuItem
    Friend WithEvents ViewAutoSizeCellWidthMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator38 As ToolStripSeparator
    ''' <summary>
    ''' Follows Refresh on the toolbar.
    ''' </summary>
    Friend WithEvents ReloadToolStripButton As ToolStripButton
    ''' <summary>
    ''' Sits between OptionsSeparator and Exit.
    ''' </summary>
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Separates the Save group from Export Results in the File menu.
    ''' </summary>
    Friend WithEvents FileSaveSeparatorItem As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Despite its name, it sits in the File menu between Restore Data Store and Send.
    ''' </summary>
    Friend WithEvents DataSourceSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Backup and Restore sit together after TreeContextSeparator6, before Export.
    ''' </summary>
    Friend WithEvents TreeContextMenuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextRestoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileRestoreDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsXmlEditorMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sits between Execute and Check on the toolbar, matching DataTestMenu.
    ''' </summary>
    Friend WithEvents TestExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SearchSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Listed in the Security menu after ToolStripSeparator58, before the AES settings.
    ''' </summary>
    Friend WithEvents EncryptTextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsSeparator43 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Sits after EncryptToolStripSeparator, next to BackupDataSourceToolStripButton.
    ''' </summary>
    Friend WithEvents EncryptDataToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackupDataSourceToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Toolbar twin of mnuDataClearResults and the last item before ExecuteSeparator.
    ''' </summary>
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDataClearResults As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fills the Messages page, index 2 of OutputTabControl.
    ''' </summary>
    Public WithEvents MessageLogTextEditor As MIROVAN.ContentEditor.TextEditorControlWrapper
    ''' <summary>
    ''' Matches DataCheckMenu, whose access key is K.
    ''' </summary>
    Friend WithEvents CheckToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataTestMenu As ToolStripMenuItem
    Friend WithEvents DataCheckMenu As ToolStripMenuItem
    ''' <summary>
    ''' Three columns (100%, 106, 106). HtmlReportPanel spans the top row, and Refresh and Open HTML
    ''' sit in columns 1 and 2 below it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents RefreshHtmlReportButton As Button
    Friend WithEvents OpenHtmlReportButton As Button
    ''' <summary>
    ''' First entry of TextContextMenuStrip, followed by ToolsSeparator45.
    ''' </summary>
    Friend WithEvents TextOpenMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator45 As ToolStripSeparator
    ''' <summary>
    ''' Second entry of ExecuteContextMenuStrip. DataOpenXQueryMenu shows the same text in the Data
    ''' menu.
    ''' </summary>
    Friend WithEvents OpenXQueryMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shown as "Check for Updates" near the end of the Tools menu.
    ''' </summary>
    Friend WithEvents UpdateSoftwareMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsVbsEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsTextEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator47 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Index 1 of OutputTabControl. Holds TableLayoutPanel7.
    ''' </summary>
    Friend WithEvents DataSchemaTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' XmlDataSchemaControl fills the 100% row, and TableLayoutPanel8 takes the 34-pixel row.
    ''' </summary>
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Docked Fill in TableLayoutPanel7's top row.
    ''' </summary>
    Public WithEvents XmlDataSchemaControl As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Fills the 106-pixel right column of TableLayoutPanel8.
    ''' </summary>
    Friend WithEvents OpenXsdButton As System.Windows.Forms.Button
    ''' <summary>
    ''' "Save Schema..." is the last of the Save items in the File menu.
    ''' </summary>
    Friend WithEvents mnuFileSaveSchema As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' "Open..." is the first entry of ExecuteContextMenuStrip.
    ''' </summary>
    Friend WithEvents ExecuteToolStripMenuOpen As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Index 3 of ResultsTabControl. Holds TableLayoutPanel9.
    ''' </summary>
    Friend WithEvents JsonResultsTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' JsonDataResultsReport fills the 100% row, and TableLayoutPanel1's buttons take the 34-pixel
    ''' row.
    ''' </summary>
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Its right-click menu is TextContextMenuStrip.
    ''' </summary>
    Public WithEvents JsonDataResultsReport As MIROVAN.EnhControls.TextReport
    ''' <summary>
    ''' The threading rules of ExecuteBackgroundWorker apply here too.
    ''' </summary>
    Friend WithEvents LoadBackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Export and Import Data Store follow the two wizards in the File menu.
    ''' </summary>
    Friend WithEvents ExportDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataStoreMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a Windows Forms timer: Tick runs on the UI thread between messages. Ticks therefore
    ''' never overlap each other or other UI handlers, and a slow Tick handler freezes the window.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Move sits after Delete, and DeleteSeparator follows it before Copy.
    ''' </summary>
    Friend WithEvents TreeContextMoveMenu As ToolStripMenuItem
    Friend WithEvents DeleteSeparator As ToolStripSeparator
    ''' <summary>
    ''' Copy and Move sit after Delete on the toolbar, before MoveToolStripSeparator.
    ''' </summary>
    Friend WithEvents CopyToolStripButton As ToolStripButton
    Friend WithEvents MoveToolStripButton As ToolStripButton
    ''' <summary>
    ''' "&amp;Move..." sits after EditCopyMoveSeparator in the Edit menu.
    ''' </summary>
    Friend WithEvents EditMoveMenu As ToolStripMenuItem
    Friend WithEvents ToolsXslEditorMenu As ToolStripMenuItem
    ''' <summary>
    ''' Its text, "Data Administration", matches this form's TitleBarLabel.
    ''' </summary>
    Friend WithEvents ToolsDataAdminMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataAdminSeparator As ToolStripSeparator
    Friend WithEvents ToolsDataConsoleMenu As ToolStripMenuItem
    ''' <summary>
    ''' Shown as "Data Tools", while its menu twin ToolsDataConsoleMenu reads "Data Management
    ''' Tools".
    ''' </summary>
    Friend WithEvents DataConsoleToolStripButton As ToolStripButton
    Friend WithEvents SystemStatusToolStripButton As ToolStripButton
    Friend WithEvents ToolsHtmlEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsReportDesignerMenu As ToolStripMenuItem
    ''' <summary>
    ''' Its text matches SystemStatusToolStripButton, "System Status".
    ''' </summary>
    Friend WithEvents FileSystemStatusMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator1 As ToolStripSeparator
    Friend WithEvents ToolsSeparator13 As ToolStripSeparator
    ''' <summary>
    ''' "Send" submenu with Query... and Results....
    ''' </summary>
    Friend WithEvents FileSendMenu As ToolStripMenuItem
    Friend WithEvents FileSendQueryMenu As ToolStripMenuItem
    Friend WithEvents FileSendResultsMenu As ToolStripMenuItem
    ''' <summary>
    ''' Backup and Restore Data Source close the Data menu, after ToolsSeparator34.
    ''' </summary>
    Friend WithEvents DataBackupDataSourceMenu As ToolStripMenuItem
    Friend WithEvents DataRestoreDataSourceMenu As ToolStripMenuItem
    ''' <summary>
    ''' Starts with no text. Order on StatusBarStrip is item count, store name, computer name,
    ''' spring label, progress bar.
    ''' </summary>
    Friend WithEvents StoreNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so derived values
    ''' must be clamped. With a 0..100 range, 57 of 200 rows done gives 57 * 100 \ 200 = 28.
    ''' </summary>
    Friend WithEvents ExecuteProgressBar As ToolStripProgressBar
    ''' <summary>
    ''' Adds QueryTabControl (Fill) before QueryStatusStrip (Bottom), so the strip docks first and
    ''' the tabs take the remaining height.
    ''' </summary>
    Friend WithEvents QueryPanel As Panel
    ''' <summary>
    ''' Horizontal orientation: QueryPanel on top, 220 of the 600 design pixels, and
    ''' OutputTabControl below.
    ''' </summary>
    Friend WithEvents QuerySplitContainerMain As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' SizingGrip off. Items run source label, spring label, line, column, length.
    ''' </summary>
    Friend WithEvents QueryStatusStrip As StatusStrip
    ''' <summary>
    ''' Starts as "Ln 1". ColumnStatusLabel starts "Col 1", and QueryLengthStatusLabel starts
    ''' "Length 0".
    ''' </summary>
    Friend WithEvents LineStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColumnStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents QueryLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' CommandTextReport fills the 100% row, and OpenQueryButton sits in the 32-pixel row under it.
    ''' </summary>
    Friend WithEvents QueryTableLayoutPanel As TableLayoutPanel
    ''' <summary>
    ''' Anchored Right only. Within its cell it keeps to the right edge and, having no top or bottom
    ''' anchor, is centred vertically at 100x24.
    ''' </summary>
    Friend WithEvents OpenQueryButton As Button
    Public WithEvents CommandTextReport As MIROVAN.EnhControls.TextReport
    ''' <summary>
    ''' Spring True takes the spare width, pushing the line, column and length labels to the right
    ''' end.
    ''' </summary>
    Friend WithEvents QueryStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Tick follows the same UI-thread rules as RefreshTimer.
    ''' </summary>
    Friend WithEvents QueryBarTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' First item on QueryStatusStrip, left of the spring label.
    ''' </summary>
    Friend WithEvents QuerySourceStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Fills the top row of TableLayoutPanel4 on the RSS page.
    ''' </summary>
    Friend WithEvents RssDataReportViewer As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    ''' <summary>
    ''' Tick follows the same UI-thread rules as RefreshTimer.
    ''' </summary>
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Sits after System Status in the File menu, before ToolsSeparator13.
    ''' </summary>
    Friend WithEvents FileSystemReportMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator21 As ToolStripSeparator
    Friend WithEvents ToolsSeparator39 As ToolStripSeparator
    Friend WithEvents ToolsPythonEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator48 As ToolStripSeparator
    ''' <summary>
    ''' "P&amp;roperties..." sits after Delete, before mnuFileItemSaveSeparator.
    ''' </summary>
    Friend WithEvents FilePropertiesMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator2 As ToolStripSeparator
    Friend WithEvents ToolsImportMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator3 As ToolStripSeparator
    ''' <summary>
    ''' The View results items list Data, Tree, XML, CSV, JSON, RSS, HTML, Report. Apart from Tree,
    ''' that is the page order of ResultsTabControl.
    ''' </summary>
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
    ''' <summary>
    ''' Sits with Clear Results and Export Data after DataSeparator27.
    ''' </summary>
    Friend WithEvents DataFiltersMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextMenuOpen As ToolStripMenuItem
    Friend WithEvents ToolsSeparator34 As ToolStripSeparator
    ''' <summary>
    ''' Its menu counterparts are DataFiltersMenu and DataGridContextDataFilterMenu.
    ''' </summary>
    Friend WithEvents DataFilterToolStripButton As ToolStripButton
    ''' <summary>
    ''' A drop-down button: a click opens its Results and Grid submenus rather than running a
    ''' command.
    ''' </summary>
    Friend WithEvents DataExportToolStripButton As ToolStripDropDownButton
    Friend WithEvents DataGridContextDataFilterMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator37 As ToolStripSeparator
    Friend WithEvents ToolsSeparator40 As ToolStripSeparator
    Friend WithEvents ToolsDataFilteringMenu As ToolStripMenuItem
    Friend WithEvents ViewCustomSizeCellWidthMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator41 As ToolStripSeparator
    ''' <summary>
    ''' Submenu of the grid menu with XML, CSV, JSON and XLSX.
    ''' </summary>
    Friend WithEvents DataGridContextExportMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportXmlMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportCsvMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportJsonMenu As ToolStripMenuItem
    Friend WithEvents DataGridContextExportXlsxMenu As ToolStripMenuItem
    ''' <summary>
    ''' "Export Data..." in the Data menu has no submenu, unlike the File and toolbar export
    ''' entries.
    ''' </summary>
    Friend WithEvents DataExportMenu As ToolStripMenuItem
    ''' <summary>
    ''' Results export offers XML, CSV, JSON and XLSX. The same four appear under
    ''' ExportResultsToolStripButton on the toolbar.
    ''' </summary>
    Friend WithEvents FileExportResultsMenu As ToolStripMenuItem
    Friend WithEvents FileExportXmlMenu As ToolStripMenuItem
    Friend WithEvents FileExportCsvMenu As ToolStripMenuItem
    Friend WithEvents FileExportJsonMenu As ToolStripMenuItem
    Friend WithEvents FileExportXlsxMenu As ToolStripMenuItem
    ''' <summary>
    ''' Grid export offers the same four formats, mirrored by ExportGridToolStripButton and
    ''' DataGridContextExportMenu.
    ''' </summary>
    Friend WithEvents FileExportGridMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridXmlMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridCsvMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridJsonMenu As ToolStripMenuItem
    Friend WithEvents FileExportGridXlsxMenu As ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this is a ToolStripMenuItem inside DataExportToolStripButton's drop-down,
    ''' not a toolbar button.
    ''' </summary>
    Friend WithEvents ExportResultsToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsXmlToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsCsvToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsJsonToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportResultsXlsxToolStripButton As ToolStripMenuItem
    ''' <summary>
    ''' Also a menu item inside the Export drop-down, holding the four grid formats.
    ''' </summary>
    Friend WithEvents ExportGridToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridXmlToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridCsvToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridJsonToolStripButton As ToolStripMenuItem
    Friend WithEvents ExportGridXlsxToolStripButton As ToolStripMenuItem
    ''' <summary>
    ''' Overlaps the two grids in the Data page, starts hidden and draws node images from
    ''' DataTreeImageList.
    ''' </summary>
    Public WithEvents XmlDataTreeView As MIROVAN.EnhControls.XMLTreeView
    ''' <summary>
    ''' 16x16 at 32-bit colour, used only by XmlDataTreeView in this designer code.
    ''' </summary>
    Public WithEvents DataTreeImageList As ImageList
    ''' <summary>
    ''' Attached to XmlDataTreeView. Starts with Open and Open Node, then the XPath copy items,
    ''' Find, expand and collapse, Refresh, Report Explorer, Export and Properties.
    ''' </summary>
    Public WithEvents XmlDataTreeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenXmlTreeViewMenu As ToolStripMenuItem
    ''' <summary>
    ''' "Copy XPath". The next item, XPathMenuItem1, reads "Copy XPath Value".
    ''' </summary>
    Friend WithEvents CopyXPathXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents XPathMenuItem1 As ToolStripMenuItem
    Friend WithEvents CopySelectedMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator49 As ToolStripSeparator
    Friend WithEvents FindXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator50 As ToolStripSeparator
    ''' <summary>
    ''' Expand and Expand All are followed by Collapse and Collapse All after ToolsSeparator51.
    ''' </summary>
    Friend WithEvents ExpandXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ExpandAllXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator51 As ToolStripSeparator
    Friend WithEvents CollapseXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents CollapseAllXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator52 As ToolStripSeparator
    Friend WithEvents RefreshXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator53 As ToolStripSeparator
    ''' <summary>
    ''' "Properties...", the last entry of XmlDataTreeContextMenuStrip.
    ''' </summary>
    Friend WithEvents ToolsMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolsSeparator54 As ToolStripSeparator
    ''' <summary>
    ''' Tree export offers only XML and JSON, unlike the four formats of the grid exports.
    ''' </summary>
    Friend WithEvents DataExportTreeViewMenu As ToolStripMenuItem
    Friend WithEvents DataExportXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents DataExportJsonTreeViewMenu As ToolStripMenuItem
    ''' <summary>
    ''' Separates System Status from Encrypt on the toolbar.
    ''' </summary>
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
    ''' <summary>
    ''' Has no page of its own in ResultsTabControl. XmlDataTreeView lives inside the Data page.
    ''' </summary>
    Friend WithEvents ViewResultsTreeMenu As ToolStripMenuItem
    ''' <summary>
    ''' "Open Node" is the second entry of the XML tree menu.
    ''' </summary>
    Friend WithEvents DataTreeContextOpenMenu As ToolStripMenuItem
    ''' <summary>
    ''' Alt+S. Holds the encryption, decryption and file encryption tools, then Encrypt Text and the
    ''' AES settings.
    ''' </summary>
    Friend WithEvents SecurityMenu As ToolStripMenuItem
    Friend WithEvents SecurityEncryptionToolMenu As ToolStripMenuItem
    Friend WithEvents SecurityDecryptionToolMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator58 As ToolStripSeparator
    ''' <summary>
    ''' Last item of the Security menu.
    ''' </summary>
    Friend WithEvents SecurityAesSettingsMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator32 As ToolStripSeparator
    Friend WithEvents ToolsDrawingDesignerMenu As ToolStripMenuItem
    Friend WithEvents ToolsTextComparerMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator59 As ToolStripSeparator
    Friend WithEvents ToolsSeparator60 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator61 As ToolStripSeparator
    ''' <summary>
    ''' "Find..." follows ToolStripSeparator61 in LogContextMenu, before the export items.
    ''' </summary>
    Friend WithEvents LogContextListFindMenu As ToolStripMenuItem
    ''' <summary>
    ''' Three columns: a 100% spacer, 130 pixels for OpenJsonQueryButton and 106 for OpenJsonButton.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OpenJsonQueryButton As Button
    Friend WithEvents OpenJsonButton As Button
    ''' <summary>
    ''' Listed after XQuery Designer in the Tools menu. OpenJsonQueryMenu and DataOpenJsonQueryMenu
    ''' share the "Open in JSON Query Designer" text.
    ''' </summary>
    Friend WithEvents ToolsJsonQueryDesignerMenu As ToolStripMenuItem
    Friend WithEvents OpenJsonQueryMenu As ToolStripMenuItem
    Friend WithEvents DataOpenXQueryMenu As ToolStripMenuItem
    Friend WithEvents DataOpenJsonQueryMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator62 As ToolStripSeparator
    Friend WithEvents ToolsSeparator63 As ToolStripSeparator
    ''' <summary>
    ''' "Find..." sits with Refresh and Cancel in TreeContextMenu.
    ''' </summary>
    Friend WithEvents TreeFindMenu As ToolStripMenuItem
    Friend WithEvents ToolsReportExplorerMenu As ToolStripMenuItem
    ''' <summary>
    ''' Report Explorer is reachable from View, Tools, the toolbar, the grid menu and the XML tree
    ''' menu.
    ''' </summary>
    Friend WithEvents ViewReportExplorerMenu As ToolStripMenuItem
    Friend WithEvents ReportExplorerToolStripButton2 As ToolStripButton
    Friend WithEvents ToolsSeparator64 As ToolStripSeparator
    Friend WithEvents DataGridContextReportExplorerMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator65 As ToolStripSeparator
    Friend WithEvents ReportExplorerXmlTreeViewMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator66 As ToolStripSeparator
    Friend WithEvents ToolsSeparator67 As ToolStripSeparator
    ''' <summary>
    ''' Its "Passwords" text matches ManagementPasswordMenu.
    ''' </summary>
    Friend WithEvents PasswordManagementToolStripButton2 As ToolStripButton
    Friend WithEvents ToolsXmlExplorerMenu As ToolStripMenuItem
    Friend WithEvents ToolsDigitalStopwatchMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator68 As ToolStripSeparator
    Friend WithEvents SecurityFileEncryptionToolMenu As ToolStripMenuItem
    Friend WithEvents ToolsWebScrapingDesignerMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataSheetsEditorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsTextCleanerMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Index 4, the last page of ExplorerTabControl.
    ''' </summary>
    Friend WithEvents DataOutputsTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Uses the shared TreeContextMenu and TreeViewImageList like the other four trees.
    ''' </summary>
    Friend WithEvents DataOutputsTreeView As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Last entry of TreeContextNewMenu. FileNewDataOutputMenu is the File menu twin.
    ''' </summary>
    Friend WithEvents NewDataOutputMenu As ToolStripMenuItem
    Friend WithEvents FileNewDataOutputMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator70 As ToolStripSeparator
    Friend WithEvents ToolsPdfViewerMenu As ToolStripMenuItem
    ''' <summary>
    ''' Alt+M. Holds File Packages and Passwords.
    ''' </summary>
    Friend WithEvents ManagementMenu As ToolStripMenuItem
    Friend WithEvents ManagementFilePackageMenu As ToolStripMenuItem
    Friend WithEvents ManagementPasswordMenu As ToolStripMenuItem
    Friend WithEvents ToolsUtilityTextEditorMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator69 As ToolStripSeparator
    ''' <summary>
    ''' Sits after ToolsSeparator3, before Error Log.
    ''' </summary>
    Friend WithEvents RssFeedsMenu As ToolStripMenuItem
    Friend WithEvents ToolsSeparator71 As ToolStripSeparator
    ''' <summary>
    ''' In the Tools menu, Data Stores... is listed before Data Store Source..., the reverse of
    ''' these declarations.
    ''' </summary>
    Friend WithEvents ToolsDataStoreSourceMenu As ToolStripMenuItem
    Friend WithEvents ToolsDataStoresMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As ToolStripSeparator

    ''' <summary>
    ''' InitializeComponent must run before any designer field is used, since each is Nothing until
    ''' it is assigned there. Each assignment to a WithEvents field also hooks that object's
    ''' Handles-clause handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes base disposal run even if disposing the container throws.
        Try
            ' disposing is False when called from a finalizer, when managed objects must not be
            ' touched. The Nothing check covers a form whose InitializeComponent never assigned
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposes what was created with Me.components: the image lists, the context
                ' menus, DataBindingSource and the three timers. Controls in the form's Controls
                ' tree are disposed by the base Form.Dispose.
                components.Dispose()
            End If
        Finally
            ' Form.Dispose disposes the child controls and releases the window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewDataQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewItemMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileEditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileDeleteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileItemSaveSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FileBackupStoreSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FilePrintPreviewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilePrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilePageSetupMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileItemSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileCloseMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCopyMoveSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.EditSelectAllMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchDataQueriesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMainMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewItemSeparator1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewRefreshMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeViewImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SmallIconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeIconImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.ItemCountStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpIndexMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSearchMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpItemSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpReadMeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTechSupportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMirovanMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpItemSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpHardwareIdMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpLicenseInfoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpAboutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteQueryToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StopExecuteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ResultsSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BackupToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.miniToolStrip = New System.Windows.Forms.StatusStrip()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.QuerySplitContainer = New System.Windows.Forms.SplitContainer()
        Me.OutputSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.ViewTextContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewTextCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTextSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewTextSelectAllMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTextSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewTextPrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTextPrintPreviewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditTextCutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditTextSelectAllMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditTextPrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextPrintPreviewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextPasteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTextDeleteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryEditSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.QueryTabControl = New System.Windows.Forms.TabControl()
        Me.QueryTextTabPage = New System.Windows.Forms.TabPage()
        Me.ExecutionLogTabPage = New System.Windows.Forms.TabPage()
        Me.ExecutionLogListView = New MIROVAN.EnhControls.EnhListView()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListContextSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListContextMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeContextCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextExportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextRefreshMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextCancelMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextPropertiesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextNewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewDataQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewDataFolderMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextEditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextDeleteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogContextMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogContextSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsReportViewerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsErrorLogMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.SearchDataQueriesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.LogExportMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogExportMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogPropertiesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSettingsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExplorerTabControl = New System.Windows.Forms.TabControl()
        Me.DataQueriesTabPage = New System.Windows.Forms.TabPage()
        Me.DataQueriesTreeView = New System.Windows.Forms.TreeView()
        Me.DataSourcesTabPage = New System.Windows.Forms.TabPage()
        Me.FileNewDataSourceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSourcesTreeView = New System.Windows.Forms.TreeView()
        Me.NewDataSourceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyResultsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseStatusLabel = New System.Windows.Forms.Label()
        Me.PropertiesToolStripButtonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputTabControl = New System.Windows.Forms.TabControl()
        Me.DataViewTabPage = New System.Windows.Forms.TabPage()
        Me.ResultsTabControl = New System.Windows.Forms.TabControl()
        Me.DataResultsTabPage = New System.Windows.Forms.TabPage()
        Me.XmlResultsTabPage = New System.Windows.Forms.TabPage()
        Me.CsvResultsTabPage = New System.Windows.Forms.TabPage()
        Me.HtmlResultsTabPage = New System.Windows.Forms.TabPage()
        Me.DataReportTabPage = New System.Windows.Forms.TabPage()
        Me.MessageLogTabPage = New System.Windows.Forms.TabPage()
        Me.ResultsStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataReportsTabPage = New System.Windows.Forms.TabPage()
        Me.FileNewDataReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataReportsTreeView = New System.Windows.Forms.TreeView()
        Me.NewDataReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyItemMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExecutionPlansTabPage = New System.Windows.Forms.TabPage()
        Me.DataExecutionPlansTreeView = New System.Windows.Forms.TreeView()
        Me.FileNewDataExecutionPlanMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewExecutionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenCsvLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.CsvOpenLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenCsvButton = New System.Windows.Forms.Button()
        Me.ToolsQueryDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RssResultsTabPage = New System.Windows.Forms.TabPage()
        Me.FileExitMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.XmlDataResultsControl = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.CsvDataResultsWrapper = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.ViewExecutionSchedulesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewExecutionSchedulesSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FileBackupDataStoreMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportWizardMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileImportWizardMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExecuteRunMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteSaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteSelectAllMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecutePrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutePrintPreviewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExecuteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileSaveReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDataReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveHtmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataStopMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextExecuteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridContextCopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextSelectAllMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextPrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsContentEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSetResultsGrid = New System.Windows.Forms.DataGrid()
        Me.ResultsRowCountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.WaitDialControl = New MIROVAN.EnhControls.WaitDial()
        Me.ToolsExpressionEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenRssReportButton = New System.Windows.Forms.Button()
        Me.ToolsXQueryDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.XQuerySeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ResultTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.HrLabel = New System.Windows.Forms.Label()
        Me.DataTableResultsGrid = New ADGV.AdvancedDataGridView()
        Me.ToolsSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenXmlLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenXmlButton = New System.Windows.Forms.Button()
        Me.XQueryButton = New System.Windows.Forms.Button()
        Me.MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.MainPropertyGrid = New MIROVAN.EnhPropertyGrid.EnhPropertyGrid()
        Me.DataStoreLabel = New System.Windows.Forms.Label()
        Me.DataSetTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DataSourcePropertyGrid = New MIROVAN.EnhPropertyGrid.EnhPropertyGrid()
        Me.DataSourceLabel = New System.Windows.Forms.Label()
        Me.DataTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DataTablePropertyGrid = New MIROVAN.EnhPropertyGrid.EnhPropertyGrid()
        Me.DataTableLabel = New System.Windows.Forms.Label()
        Me.TitleBarPanel = New System.Windows.Forms.Panel()
        Me.TitleBarLabel = New System.Windows.Forms.Label()
        Me.TreeContextConnectMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsConnectMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ExecuteBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolsSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.HtmlReportPanel = New System.Windows.Forms.Panel()
        Me.ExportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DataStoresToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.QueryDesignerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewReportingModeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataViewSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ReportingViewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataReportTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DataReportOpenLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.RefreshReportButton = New System.Windows.Forms.Button()
        Me.PreviewReportButton = New System.Windows.Forms.Button()
        Me.AutoSizeGridMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAutoSizeColumnHeaderMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAutoSizeCellWidthMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReloadToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OptionsToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FileSaveSeparatorItem = New System.Windows.Forms.ToolStripSeparator()
        Me.DataSourceSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenuBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeContextRestoreMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileRestoreDataStoreMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsXmlEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestExecuteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SearchSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.EncryptTextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.EncryptDataToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.BackupDataSourceToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuDataClearResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageLogTextEditor = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.CheckToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataTestMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataCheckMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.RefreshHtmlReportButton = New System.Windows.Forms.Button()
        Me.OpenHtmlReportButton = New System.Windows.Forms.Button()
        Me.TextOpenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenXQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSoftwareMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsVbsEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsTextEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataSchemaTabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.XmlDataSchemaControl = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenXsdButton = New System.Windows.Forms.Button()
        Me.mnuFileSaveSchema = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteToolStripMenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.JsonResultsTabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.JsonDataResultsReport = New MIROVAN.EnhControls.TextReport()
        Me.LoadBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExportDataStoreMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportDataStoreMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TreeContextMoveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MoveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EditMoveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsXslEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataAdminMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataAdminSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsDataConsoleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataConsoleToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SystemStatusToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolsHtmlEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsReportDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSystemStatusMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileSendMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSendQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSendResultsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataBackupDataSourceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataRestoreDataSourceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ComputerNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ExecuteProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.QueryPanel = New System.Windows.Forms.Panel()
        Me.QuerySplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.QueryStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.LineStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ColumnStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.QueryLengthStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.QueryTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenQueryButton = New System.Windows.Forms.Button()
        Me.CommandTextReport = New MIROVAN.EnhControls.TextReport()
        Me.QueryStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.QueryBarTimer = New System.Windows.Forms.Timer(Me.components)
        Me.QuerySourceStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RssDataReportViewer = New MIROVAN.DataAssetDesigner.HTMLDataReportViewer()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FileSystemReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsPythonEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilePropertiesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsImportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewResultsXmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewResultsCsvMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewResultsJsonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewResultsRssMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewResultsHtmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewDataReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewResultsDataMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataFiltersMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataFilterToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataExportToolStripButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DataGridContextDataFilterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsDataFilteringMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewCustomSizeCellWidthMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextExportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextExportXmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextExportCsvMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextExportJsonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextExportXlsxMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportResultsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportXmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportCsvMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportJsonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportXlsxMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportGridMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportGridXmlMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportGridCsvMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportGridJsonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileExportGridXlsxMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsXmlToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsCsvToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsJsonToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportResultsXlsxToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGridToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGridXmlToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGridCsvToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGridJsonToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGridXlsxToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.XmlDataTreeView = New MIROVAN.EnhControls.XMLTreeView()
        Me.DataTreeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.XmlDataTreeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyXPathXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPathMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpandXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseAllXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataExportTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExportXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExportJsonTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsCsvEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsXsdEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsDataTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsBase64ImageMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataViewEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsJsonEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsRtfEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsXsdDiagramsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewResultsTreeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataTreeContextOpenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityEncryptionToolMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityDecryptionToolMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator()
        Me.SecurityAesSettingsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsDrawingDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsTextComparerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator60 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogContextListFindMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenJsonQueryButton = New System.Windows.Forms.Button()
        Me.OpenJsonButton = New System.Windows.Forms.Button()
        Me.ToolsJsonQueryDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenJsonQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOpenXQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOpenJsonQueryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator62 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator63 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeFindMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsReportExplorerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewReportExplorerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportExplorerToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolsSeparator64 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextReportExplorerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator65 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReportExplorerXmlTreeViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator66 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsSeparator67 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasswordManagementToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolsXmlExplorerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDigitalStopwatchMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.SecurityFileEncryptionToolMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsWebScrapingDesignerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataSheetsEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsTextCleanerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOutputsTabPage = New System.Windows.Forms.TabPage()
        Me.DataOutputsTreeView = New System.Windows.Forms.TreeView()
        Me.NewDataOutputMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewDataOutputMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator70 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsPdfViewerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagementFilePackageMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagementPasswordMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsUtilityTextEditorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator69 = New System.Windows.Forms.ToolStripSeparator()
        Me.RssFeedsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsSeparator71 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsDataStoreSourceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsDataStoresMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.HtmlReportViewerControl = New MIROVAN.DataAssetDesigner.HTMLDataReportViewer()
        Me.SuspendLayout()
        '
        'Menus, tool bar and context menus
        '
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMainMenu, Me.DataMenu, Me.ToolsMenu, Me.SecurityMenu, Me.ManagementMenu, Me.HelpMenu})
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNewMenu, Me.FileEditMenu, Me.FileDeleteMenu, Me.FilePropertiesMenu, Me.mnuFileItemSaveSeparator, Me.FileSaveMenu, Me.FileSaveReportMenu, Me.SaveDataReportMenu, Me.SaveHtmlMenu, Me.mnuFileSaveSchema, Me.FileSaveSeparatorItem, Me.FileExportResultsMenu, Me.FileExportGridMenu, Me.mnuFileImportSeparator, Me.FileExportWizardMenu, Me.FileImportWizardMenu, Me.ExportDataStoreMenu, Me.ImportDataStoreMenu, Me.FileBackupStoreSeparator, Me.FileBackupDataStoreMenu, Me.FileRestoreDataStoreMenu, Me.DataSourceSeparator, Me.FileSendMenu, Me.PrintSeparator, Me.FilePageSetupMenu, Me.FilePrintPreviewMenu, Me.FilePrintMenu, Me.FileItemSeparator13, Me.FileSystemStatusMenu, Me.FileSystemReportMenu, Me.ToolsSeparator13, Me.FileCloseMenu, Me.FileExitMenu})
        Me.FileNewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNewDataQueryMenu, Me.FileNewDataSourceMenu, Me.FileNewDataReportMenu, Me.FileNewDataExecutionPlanMenu, Me.FileNewDataOutputMenu})
        Me.FileExportResultsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileExportXmlMenu, Me.FileExportCsvMenu, Me.FileExportJsonMenu, Me.FileExportXlsxMenu})
        Me.FileExportGridMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileExportGridXmlMenu, Me.FileExportGridCsvMenu, Me.FileExportGridJsonMenu, Me.FileExportGridXlsxMenu})
        Me.FileSendMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileSendQueryMenu, Me.FileSendResultsMenu})
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me.EditCopyMoveSeparator, Me.EditMoveMenu, Me.EditSelectAllMenu, Me._mnuEditItem_5, Me.SearchDataQueriesMenu, Me.PropertiesToolStripButtonMenu})
        Me.ViewMainMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewResultsDataMenu, Me.ViewResultsTreeMenu, Me.ViewResultsXmlMenu, Me.ViewResultsCsvMenu, Me.ViewResultsJsonMenu, Me.ViewResultsRssMenu, Me.ViewResultsHtmlMenu, Me.ViewDataReportMenu, Me.ToolsSeparator12, Me.AutoSizeGridMenu, Me.DataViewSeparator, Me.ViewReportingModeMenu, Me.ViewReportExplorerMenu, Me.ViewExecutionSchedulesSeparator, Me.ViewExecutionSchedulesMenu, Me.ToolsSeparator38, Me.ViewRefreshMenu})
        Me.AutoSizeGridMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewAutoSizeColumnHeaderMenu, Me.ViewAutoSizeCellWidthMenu, Me.ViewCustomSizeCellWidthMenu})
        Me.DataMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataExecuteMenu, Me.DataStopMenu, Me.DataTestMenu, Me.DataCheckMenu, Me.DataSeparator27, Me.mnuDataClearResults, Me.DataFiltersMenu, Me.DataExportMenu, Me.ToolsSeparator33, Me.DataOpenXQueryMenu, Me.DataOpenJsonQueryMenu, Me.ToolsSeparator34, Me.DataBackupDataSourceMenu, Me.DataRestoreDataSourceMenu})
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsConnectMenu, Me.ToolsSeparator36, Me.ToolsDataAdminMenu, Me.ToolsDataConsoleMenu, Me.ToolsDataStoresMenu, Me.ToolsDataStoreSourceMenu, Me.ToolsDataAdminSeparator, Me.ToolsQueryDesignerMenu, Me.ToolsXQueryDesignerMenu, Me.ToolsJsonQueryDesignerMenu, Me.ToolsWebScrapingDesignerMenu, Me.XQuerySeparator, Me.ToolsReportDesignerMenu, Me.ToolsReportExplorerMenu, Me.ToolsReportViewerMenu, Me.ToolsSeparator1, Me.ToolsContentEditorMenu, Me.ToolsExpressionEditorMenu, Me.ToolsHtmlEditorMenu, Me.ToolsRtfEditorMenu, Me.ToolsXmlEditorMenu, Me.ToolsXslEditorMenu, Me.ToolsXsdEditorMenu, Me.ToolsCsvEditorMenu, Me.ToolsJsonEditorMenu, Me.ToolsVbsEditorMenu, Me.ToolsPythonEditorMenu, Me.ToolsTextEditorMenu, Me.ToolsUtilityTextEditorMenu, Me.ToolsDataSheetsEditorMenu, Me.ToolsDataViewEditorMenu, Me.ToolsSeparator2, Me.ToolsXmlExplorerMenu, Me.ToolsDataTreeViewMenu, Me.ToolsXsdDiagramsMenu, Me.ToolsBase64ImageMenu, Me.ToolsDrawingDesignerMenu, Me.ToolsTextComparerMenu, Me.ToolsTextCleanerMenu, Me.ToolsPdfViewerMenu, Me.ToolsDigitalStopwatchMenu, Me.ToolsDataFilteringMenu, Me.ToolsImportMenu, Me.ToolsSeparator3, Me.RssFeedsMenu, Me.ToolsErrorLogMenu, Me.ToolsSeparator14, Me.UpdateSoftwareMenu, Me.ToolsSettingsMenu})
        Me.SecurityMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SecurityEncryptionToolMenu, Me.SecurityDecryptionToolMenu, Me.SecurityFileEncryptionToolMenu, Me.ToolStripSeparator58, Me.EncryptTextMenu, Me.SecurityAesSettingsMenu})
        Me.ManagementMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManagementFilePackageMenu, Me.ManagementPasswordMenu})
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsMenu, Me.HelpIndexMenu, Me.HelpSearchMenu, Me.HelpItemSeparator4, Me.HelpReadMeMenu, Me.HelpTechSupportMenu, Me.HelpMirovanMenu, Me.HelpItemSeparator8, Me.HelpHardwareIdMenu, Me.HelpLicenseInfoMenu, Me.HelpSeparator8, Me.HelpAboutMenu})
        Me.ViewTextContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewTextCopyMenu, Me.ViewTextSeparator5, Me.ViewTextSelectAllMenu, Me.ViewTextSeparator6, Me.ViewTextPrintMenu, Me.ViewTextPrintPreviewMenu})
        Me.EditTextContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTextCutMenu, Me.EditTextCopyMenu, Me.EditTextPasteMenu, Me.EditTextDeleteMenu, Me.EditTextSeparator7, Me.EditTextSelectAllMenu, Me.ToolStripSeparator9, Me.EditTextPrintMenu, Me.EditTextPrintPreviewMenu})
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ListContextSeparator10, Me.ListContextMenuItem3, Me.ListContextMenuItem4, Me.ListContextSeparator11, Me.ListContextMenuItem5})
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreeContextNewMenu, Me.TreeContextEditMenu, Me.TreeContextDeleteMenu, Me.TreeContextMoveMenu, Me.DeleteSeparator, Me.TreeContextCopyMenu, Me.CopyItemMenu, Me.TreeContextSeparator4, Me.TreeContextExecuteMenu, Me.TreeContextConnectMenu, Me.TreeContextSeparator6, Me.TreeContextMenuBackup, Me.TreeContextRestoreMenu, Me.TreeContextExportMenu, Me.TreeContextSeparator11, Me.TreeContextRefreshMenu, Me.TreeFindMenu, Me.TreeContextCancelMenu, Me.TreeContextSeparator9, Me.TreeContextPropertiesMenu})
        Me.TreeContextNewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewDataQueryMenu, Me.NewDataFolderMenu, Me.NewDataSourceMenu, Me.NewDataReportMenu, Me.NewExecutionMenu, Me.NewDataOutputMenu})
        Me.LogContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogContextMenuItem1, Me.LogContextMenuItem2, Me.LogContextSeparator3, Me.LogContextMenuItem4, Me.LogContextMenuItem5, Me.LogContextSeparator6, Me.LogContextMenuItem7, Me.LogContextMenuItem8, Me.LogContextSeparator9, Me.LogContextMenuItem10, Me.ToolStripSeparator61, Me.LogContextListFindMenu, Me.LogExportMenuItem1, Me.LogExportMenuItem2, Me.LogPropertiesMenu})
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenMenu, Me.ToolsSeparator45, Me.TextSaveMenu, Me.TextCopyMenu, Me.ToolsSeparator16, Me.TextSelectMenu, Me.ToolsSeparator17, Me.TextPrintMenu, Me.TextPreviewMenu, Me.ToolsSeparator18, Me.CancelMenu, Me.ToolsSeparator19, Me.ToolsMenuItem6, Me.ToolsSeparator20, Me.ToolsMenuItem7})
        Me.ExecuteContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExecuteToolStripMenuOpen, Me.OpenXQueryMenu, Me.OpenJsonQueryMenu, Me.ExecuteRunMenu, Me.ToolsSeparator26, Me.ExecuteSaveMenu, Me.ExecuteCopyMenu, Me.ToolsSeparator23, Me.ExecuteSelectAllMenu, Me.ToolsSeparator24, Me.ExecutePrintMenu, Me.ExecutePrintPreviewMenu, Me.ToolsSeparator25, Me.ExecuteToolStripMenuItem7})
        Me.DataGridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataGridContextMenuOpen, Me.ToolsSeparator28, Me.DataGridContextCopyMenu, Me.CopyResultsMenu, Me.ToolsSeparator29, Me.DataGridContextSelectAllMenu, Me.ToolsSeparator37, Me.DataGridContextDataFilterMenu, Me.DataGridContextExportMenu, Me.ToolsSeparator64, Me.DataGridContextReportExplorerMenu, Me.ToolsSeparator30, Me.DataGridContextPrintMenu, Me.DataGridContextMenuPrintPreview})
        Me.DataGridContextExportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataGridContextExportXmlMenu, Me.DataGridContextExportCsvMenu, Me.DataGridContextExportJsonMenu, Me.DataGridContextExportXlsxMenu})
        Me.XmlDataTreeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenXmlTreeViewMenu, Me.DataTreeContextOpenMenu, Me.ToolsSeparator49, Me.CopyXPathXmlTreeViewMenu, Me.XPathMenuItem1, Me.CopySelectedMenu, Me.ToolsSeparator50, Me.FindXmlTreeViewMenu, Me.ToolsSeparator51, Me.ExpandXmlTreeViewMenu, Me.ExpandAllXmlTreeViewMenu, Me.CollapseXmlTreeViewMenu, Me.CollapseAllXmlTreeViewMenu, Me.ToolsSeparator52, Me.RefreshXmlTreeViewMenu, Me.ToolsSeparator65, Me.ReportExplorerXmlTreeViewMenu, Me.ToolsSeparator53, Me.DataExportTreeViewMenu, Me.ToolsSeparator54, Me.ToolsMenuItem1})
        Me.DataExportTreeViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataExportXmlTreeViewMenu, Me.DataExportJsonTreeViewMenu})
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.EditToolStripButton, Me.SaveToolStripButton, Me.DeleteToolStripButton, Me.CopyToolStripButton, Me.MoveToolStripButton, Me.MoveToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PropertiesToolStripSeparator, Me.ConnectToolStripButton, Me.ExecuteQueryToolStripButton, Me.TestExecuteToolStripButton, Me.CheckToolStripButton, Me.StopExecuteToolStripButton, Me.ClearToolStripButton, Me.ExecuteSeparator, Me.DataFilterToolStripButton, Me.DataExportToolStripButton, Me.ExportSeparator, Me.SearchDataQueriesToolStripButton, Me.SearchSeparator, Me.QueryDesignerToolStripButton, Me.DataStoresToolStripButton, Me.DataConsoleToolStripButton, Me.ReportingViewToolStripButton, Me.ReportExplorerToolStripButton2, Me.PasswordManagementToolStripButton2, Me.SystemStatusToolStripButton, Me.EncryptToolStripSeparator, Me.EncryptDataToolStripButton, Me.BackupDataSourceToolStripButton, Me.BackupToolStripSeparator, Me.RefreshToolStripButton, Me.ReloadToolStripButton, Me.OptionsSeparator, Me.OptionsToolStripButton, Me.ExitToolStripButton})
        Me.DataExportToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportResultsToolStripButton, Me.ExportGridToolStripButton})
        Me.ExportResultsToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportResultsXmlToolStripButton, Me.ExportResultsCsvToolStripButton, Me.ExportResultsJsonToolStripButton, Me.ExportResultsXlsxToolStripButton})
        Me.ExportGridToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportGridXmlToolStripButton, Me.ExportGridCsvToolStripButton, Me.ExportGridJsonToolStripButton, Me.ExportGridXlsxToolStripButton})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "&File"
        Me.FileNewMenu.Name = "FileNewMenu"
        Me.FileNewMenu.Text = "&New"
        Me.FileNewDataQueryMenu.Name = "FileNewDataQueryMenu"
        Me.FileNewDataQueryMenu.Text = "Data Query"
        Me.FileNewItemMenu.Name = "FileNewItemMenu"
        Me.FileNewItemMenu.Text = "Item"
        Me.FileEditMenu.Name = "FileEditMenu"
        Me.FileEditMenu.Text = "&Edit..."
        Me.FileDeleteMenu.Name = "FileDeleteMenu"
        Me.FileDeleteMenu.Text = "&Delete"
        Me.FilePrintPreviewMenu.Name = "FilePrintPreviewMenu"
        Me.FilePrintPreviewMenu.Text = "Print Pre&view"
        Me.FilePrintMenu.Name = "FilePrintMenu"
        Me.FilePrintMenu.Text = "&Print..."
        Me.FilePageSetupMenu.Name = "FilePageSetupMenu"
        Me.FilePageSetupMenu.Text = "Page Set&up..."
        Me.FileCloseMenu.Name = "FileCloseMenu"
        Me.FileCloseMenu.Text = "&Close"
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Text = "&Edit"
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "&Copy"
        Me.EditSelectAllMenu.Name = "EditSelectAllMenu"
        Me.EditSelectAllMenu.Text = "Select &All"
        Me.SearchDataQueriesMenu.Name = "SearchDataQueriesMenu"
        Me.SearchDataQueriesMenu.Text = "&Search Data Queries..."
        Me.ViewMainMenu.Name = "ViewMainMenu"
        Me.ViewMainMenu.Text = "&View"
        Me.ViewItemSeparator1.Name = "ViewItemSeparator1"
        Me.ViewItemSeparator1.Text = "-"
        Me.ViewRefreshMenu.Name = "ViewRefreshMenu"
        Me.ViewRefreshMenu.Text = "&Refresh"
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Text = "&Tools"
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "&Help"
        Me.HelpContentsMenu.Name = "HelpContentsMenu"
        Me.HelpContentsMenu.Text = "&Contents"
        Me.HelpIndexMenu.Name = "HelpIndexMenu"
        Me.HelpIndexMenu.Text = "&Index"
        Me.HelpSearchMenu.Name = "HelpSearchMenu"
        Me.HelpSearchMenu.Text = "&Search"
        Me.HelpReadMeMenu.Name = "HelpReadMeMenu"
        Me.HelpReadMeMenu.Text = "Read Me"
        Me.HelpTechSupportMenu.Name = "HelpTechSupportMenu"
        Me.HelpTechSupportMenu.Text = "Technical Support"
        Me.HelpMirovanMenu.Name = "HelpMirovanMenu"
        Me.HelpMirovanMenu.Text = "MIROVAN on the Web"
        Me.HelpHardwareIdMenu.Name = "HelpHardwareIdMenu"
        Me.HelpHardwareIdMenu.Text = "Hardware ID"
        Me.HelpLicenseInfoMenu.Name = "HelpLicenseInfoMenu"
        Me.HelpLicenseInfoMenu.Text = "License Information"
        Me.HelpAboutMenu.Name = "HelpAboutMenu"
        Me.HelpAboutMenu.Text = "&About"
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Text = "Edit"
        Me.EditToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExecuteQueryToolStripButton.Name = "ExecuteQueryToolStripButton"
        Me.ExecuteQueryToolStripButton.Text = "Execute"
        Me.ExecuteQueryToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StopExecuteToolStripButton.Name = "StopExecuteToolStripButton"
        Me.StopExecuteToolStripButton.Text = "Stop"
        Me.StopExecuteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewTextCopyMenu.Name = "ViewTextCopyMenu"
        Me.ViewTextCopyMenu.Text = "Copy"
        Me.ViewTextSelectAllMenu.Name = "ViewTextSelectAllMenu"
        Me.ViewTextSelectAllMenu.Text = "Select All"
        Me.ViewTextPrintMenu.Name = "ViewTextPrintMenu"
        Me.ViewTextPrintMenu.Text = "Print"
        Me.ViewTextPrintPreviewMenu.Name = "ViewTextPrintPreviewMenu"
        Me.ViewTextPrintPreviewMenu.Text = "Print Preview"
        Me.EditTextCutMenu.Name = "EditTextCutMenu"
        Me.EditTextCutMenu.Text = "Cut"
        Me.EditTextCopyMenu.Name = "EditTextCopyMenu"
        Me.EditTextCopyMenu.Text = "Copy"
        Me.EditTextSelectAllMenu.Name = "EditTextSelectAllMenu"
        Me.EditTextSelectAllMenu.Text = "Select All"
        Me.EditTextPrintMenu.Name = "EditTextPrintMenu"
        Me.EditTextPrintMenu.Text = "Print"
        Me.EditTextPrintPreviewMenu.Name = "EditTextPrintPreviewMenu"
        Me.EditTextPrintPreviewMenu.Text = "Print Preview"
        Me.EditTextPasteMenu.Name = "EditTextPasteMenu"
        Me.EditTextPasteMenu.Text = "Paste"
        Me.EditTextDeleteMenu.Name = "EditTextDeleteMenu"
        Me.EditTextDeleteMenu.Text = "Delete"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Open"
        Me.ListContextMenuItem3.Name = "ListContextMenuItem3"
        Me.ListContextMenuItem3.Text = "Select All"
        Me.ListContextMenuItem4.Name = "ListContextMenuItem4"
        Me.ListContextMenuItem4.Text = "Invert Selection"
        Me.ListContextMenuItem5.Name = "ListContextMenuItem5"
        Me.ListContextMenuItem5.Text = "Refresh"
        Me.TreeContextCopyMenu.Name = "TreeContextCopyMenu"
        Me.TreeContextCopyMenu.Text = "Copy"
        Me.TreeContextExportMenu.Name = "TreeContextExportMenu"
        Me.TreeContextExportMenu.Text = "Export..."
        Me.TreeContextRefreshMenu.Name = "TreeContextRefreshMenu"
        Me.TreeContextRefreshMenu.Text = "Refresh"
        Me.TreeContextCancelMenu.Name = "TreeContextCancelMenu"
        Me.TreeContextCancelMenu.Text = "Cancel"
        Me.TreeContextPropertiesMenu.Name = "TreeContextPropertiesMenu"
        Me.TreeContextPropertiesMenu.Text = "Properties..."
        Me.TreeContextNewMenu.Name = "TreeContextNewMenu"
        Me.TreeContextNewMenu.Text = "New"
        Me.NewDataQueryMenu.Name = "NewDataQueryMenu"
        Me.NewDataQueryMenu.Text = "Data Query"
        Me.NewDataFolderMenu.Name = "NewDataFolderMenu"
        Me.NewDataFolderMenu.Text = "Folder"
        Me.TreeContextEditMenu.Name = "TreeContextEditMenu"
        Me.TreeContextEditMenu.Text = "Edit..."
        Me.TreeContextDeleteMenu.Name = "TreeContextDeleteMenu"
        Me.TreeContextDeleteMenu.Text = "Delete"
        Me.LogContextMenuItem2.Name = "LogContextMenuItem2"
        Me.LogContextMenuItem2.Text = "Copy"
        Me.LogContextMenuItem4.Name = "LogContextMenuItem4"
        Me.LogContextMenuItem4.Text = "Select All"
        Me.LogContextMenuItem5.Name = "LogContextMenuItem5"
        Me.LogContextMenuItem5.Text = "Invert Selection"
        Me.LogContextMenuItem10.Name = "LogContextMenuItem10"
        Me.LogContextMenuItem10.Text = "Refresh"
        Me.LogContextMenuItem1.Name = "LogContextMenuItem1"
        Me.LogContextMenuItem1.Text = "Open"
        Me.LogContextMenuItem8.Name = "LogContextMenuItem8"
        Me.LogContextMenuItem8.Text = "Print Preview"
        Me.LogContextMenuItem7.Name = "LogContextMenuItem7"
        Me.LogContextMenuItem7.Text = "Print"
        Me.ToolsReportViewerMenu.Name = "ToolsReportViewerMenu"
        Me.ToolsReportViewerMenu.Text = "Report Viewer"
        Me.ToolsErrorLogMenu.Name = "ToolsErrorLogMenu"
        Me.ToolsErrorLogMenu.Text = "Error Log"
        Me.FileSaveMenu.Name = "FileSaveMenu"
        Me.FileSaveMenu.Text = "&Save"
        Me.SearchDataQueriesToolStripButton.Name = "SearchDataQueriesToolStripButton"
        Me.SearchDataQueriesToolStripButton.Text = "Search"
        Me.SearchDataQueriesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LogExportMenuItem1.Name = "LogExportMenuItem1"
        Me.LogExportMenuItem1.Text = "Export to XML..."
        Me.LogExportMenuItem2.Name = "LogExportMenuItem2"
        Me.LogExportMenuItem2.Text = "Export to CSV..."
        Me.LogPropertiesMenu.Name = "LogPropertiesMenu"
        Me.LogPropertiesMenu.Text = "Properties..."
        Me.ToolsSettingsMenu.Name = "ToolsSettingsMenu"
        Me.ToolsSettingsMenu.Text = "Settings && Options..."
        Me.FileNewDataSourceMenu.Name = "FileNewDataSourceMenu"
        Me.FileNewDataSourceMenu.Text = "Data Source"
        Me.NewDataSourceMenu.Name = "NewDataSourceMenu"
        Me.NewDataSourceMenu.Text = "Data Source"
        Me.CopyResultsMenu.Name = "CopyResultsMenu"
        Me.CopyResultsMenu.Text = "Copy Results"
        Me.PropertiesToolStripButtonMenu.Name = "PropertiesToolStripButtonMenu"
        Me.PropertiesToolStripButtonMenu.Text = "P&roperties..."
        Me.FileNewDataReportMenu.Name = "FileNewDataReportMenu"
        Me.FileNewDataReportMenu.Text = "Data Report"
        Me.NewDataReportMenu.Name = "NewDataReportMenu"
        Me.NewDataReportMenu.Text = "Data Report"
        Me.CopyItemMenu.Name = "CopyItemMenu"
        Me.CopyItemMenu.Text = "Copy Item"
        Me.FileNewDataExecutionPlanMenu.Name = "FileNewDataExecutionPlanMenu"
        Me.FileNewDataExecutionPlanMenu.Text = "Data Execution Plan"
        Me.NewExecutionMenu.Name = "NewExecutionMenu"
        Me.NewExecutionMenu.Text = "Data Execution Plan"
        Me.TextSaveMenu.Name = "TextSaveMenu"
        Me.TextSaveMenu.Text = "Save"
        Me.TextCopyMenu.Name = "TextCopyMenu"
        Me.TextCopyMenu.Text = "Copy"
        Me.TextSelectMenu.Name = "TextSelectMenu"
        Me.TextSelectMenu.Text = "Select All"
        Me.TextPrintMenu.Name = "TextPrintMenu"
        Me.TextPrintMenu.Text = "Print"
        Me.TextPreviewMenu.Name = "TextPreviewMenu"
        Me.TextPreviewMenu.Text = "Print Preview"
        Me.CancelMenu.Name = "CancelMenu"
        Me.CancelMenu.Text = "Cancel"
        Me.ToolsMenuItem6.Name = "ToolsMenuItem6"
        Me.ToolsMenuItem6.Text = "Word Wrap"
        Me.ToolsMenuItem7.Name = "ToolsMenuItem7"
        Me.ToolsMenuItem7.Text = "Properties..."
        Me.ToolsQueryDesignerMenu.Name = "ToolsQueryDesignerMenu"
        Me.ToolsQueryDesignerMenu.Text = "Query Designer"
        Me.FileExitMenu.Name = "FileExitMenu"
        Me.FileExitMenu.Text = "E&xit"
        Me.ViewExecutionSchedulesMenu.Name = "ViewExecutionSchedulesMenu"
        Me.ViewExecutionSchedulesMenu.Text = "Execution Schedules"
        Me.FileBackupDataStoreMenu.Name = "FileBackupDataStoreMenu"
        Me.FileBackupDataStoreMenu.Text = "Backup Data Store..."
        Me.FileExportWizardMenu.Name = "FileExportWizardMenu"
        Me.FileExportWizardMenu.Text = "Export Wizard..."
        Me.FileImportWizardMenu.Name = "FileImportWizardMenu"
        Me.FileImportWizardMenu.Text = "Import Wizard..."
        Me.ExecuteRunMenu.Name = "ExecuteRunMenu"
        Me.ExecuteRunMenu.Text = "Execute"
        Me.ExecuteSaveMenu.Name = "ExecuteSaveMenu"
        Me.ExecuteSaveMenu.Text = "Save"
        Me.ExecuteCopyMenu.Name = "ExecuteCopyMenu"
        Me.ExecuteCopyMenu.Text = "Copy"
        Me.ExecuteSelectAllMenu.Name = "ExecuteSelectAllMenu"
        Me.ExecuteSelectAllMenu.Text = "Select All"
        Me.ExecutePrintMenu.Name = "ExecutePrintMenu"
        Me.ExecutePrintMenu.Text = "Print"
        Me.ExecutePrintPreviewMenu.Name = "ExecutePrintPreviewMenu"
        Me.ExecutePrintPreviewMenu.Text = "Print Preview"
        Me.ExecuteToolStripMenuItem7.Name = "ExecuteToolStripMenuItem7"
        Me.ExecuteToolStripMenuItem7.Text = "Properties..."
        Me.DataMenu.Name = "DataMenu"
        Me.DataMenu.Text = "&Data"
        Me.DataExecuteMenu.Name = "DataExecuteMenu"
        Me.DataExecuteMenu.Text = "&Execute"
        Me.FileSaveReportMenu.Name = "FileSaveReportMenu"
        Me.FileSaveReportMenu.Text = "Save Report"
        Me.SaveDataReportMenu.Name = "SaveDataReportMenu"
        Me.SaveDataReportMenu.Text = "Save Data Report..."
        Me.SaveHtmlMenu.Name = "SaveHtmlMenu"
        Me.SaveHtmlMenu.Text = "Save HTML..."
        Me.DataStopMenu.Name = "DataStopMenu"
        Me.DataStopMenu.Text = "&Stop"
        Me.TreeContextExecuteMenu.Name = "TreeContextExecuteMenu"
        Me.TreeContextExecuteMenu.Text = "Execute"
        Me.DataGridContextCopyMenu.Name = "DataGridContextCopyMenu"
        Me.DataGridContextCopyMenu.Text = "Copy"
        Me.DataGridContextSelectAllMenu.Name = "DataGridContextSelectAllMenu"
        Me.DataGridContextSelectAllMenu.Text = "Select All"
        Me.DataGridContextPrintMenu.Name = "DataGridContextPrintMenu"
        Me.DataGridContextPrintMenu.Text = "Print"
        Me.DataGridContextMenuPrintPreview.Name = "DataGridContextMenuPrintPreview"
        Me.DataGridContextMenuPrintPreview.Text = "Print Preview"
        Me.ToolsMenuItem12.Name = "ToolsMenuItem12"
        Me.ToolsMenuItem12.Text = "Tools"
        Me.ToolsContentEditorMenu.Name = "ToolsContentEditorMenu"
        Me.ToolsContentEditorMenu.Text = "Content Editor"
        Me.ToolsExpressionEditorMenu.Name = "ToolsExpressionEditorMenu"
        Me.ToolsExpressionEditorMenu.Text = "Expression Editor"
        Me.ToolsXQueryDesignerMenu.Name = "ToolsXQueryDesignerMenu"
        Me.ToolsXQueryDesignerMenu.Text = "XQuery Designer"
        Me.TreeContextConnectMenu.Name = "TreeContextConnectMenu"
        Me.TreeContextConnectMenu.Text = "Connect"
        Me.ToolsConnectMenu.Name = "ToolsConnectMenu"
        Me.ToolsConnectMenu.Text = "Connect"
        Me.ConnectToolStripButton.Name = "ConnectToolStripButton"
        Me.ConnectToolStripButton.Text = "Connect"
        Me.ConnectToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataStoresToolStripButton.Name = "DataStoresToolStripButton"
        Me.DataStoresToolStripButton.Text = "Data Stores"
        Me.DataStoresToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.QueryDesignerToolStripButton.Name = "QueryDesignerToolStripButton"
        Me.QueryDesignerToolStripButton.Text = "Query Designer"
        Me.QueryDesignerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ViewReportingModeMenu.Name = "ViewReportingModeMenu"
        Me.ViewReportingModeMenu.Text = "Reporting View"
        Me.ReportingViewToolStripButton.Name = "ReportingViewToolStripButton"
        Me.ReportingViewToolStripButton.Text = "Reporting View"
        Me.ReportingViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AutoSizeGridMenu.Name = "AutoSizeGridMenu"
        Me.AutoSizeGridMenu.Text = "Grid Columns"
        Me.ViewAutoSizeColumnHeaderMenu.Name = "ViewAutoSizeColumnHeaderMenu"
        Me.ViewAutoSizeColumnHeaderMenu.Text = "Size to Column Headers"
        Me.ViewAutoSizeCellWidthMenu.Name = "ViewAutoSizeCellWidthMenu"
        Me.ViewAutoSizeCellWidthMenu.Text = "Size to Cell Widths"
        Me.ReloadToolStripButton.Name = "ReloadToolStripButton"
        Me.ReloadToolStripButton.Text = "Reload"
        Me.ReloadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OptionsToolStripButton.Name = "OptionsToolStripButton"
        Me.OptionsToolStripButton.Text = "Options"
        Me.OptionsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TreeContextMenuBackup.Name = "TreeContextMenuBackup"
        Me.TreeContextMenuBackup.Text = "Backup..."
        Me.TreeContextRestoreMenu.Name = "TreeContextRestoreMenu"
        Me.TreeContextRestoreMenu.Text = "Restore..."
        Me.FileRestoreDataStoreMenu.Name = "FileRestoreDataStoreMenu"
        Me.FileRestoreDataStoreMenu.Text = "Restore Data Store..."
        Me.ToolsXmlEditorMenu.Name = "ToolsXmlEditorMenu"
        Me.ToolsXmlEditorMenu.Text = "XML Editor"
        Me.TestExecuteToolStripButton.Name = "TestExecuteToolStripButton"
        Me.TestExecuteToolStripButton.Text = "Test"
        Me.TestExecuteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EncryptTextMenu.Name = "EncryptTextMenu"
        Me.EncryptTextMenu.Text = "Encrypt Text..."
        Me.EncryptDataToolStripButton.Name = "EncryptDataToolStripButton"
        Me.EncryptDataToolStripButton.Text = "Encrypt"
        Me.EncryptDataToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BackupDataSourceToolStripButton.Name = "BackupDataSourceToolStripButton"
        Me.BackupDataSourceToolStripButton.Text = "Backup"
        Me.BackupDataSourceToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Text = "Clear"
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuDataClearResults.Name = "mnuDataClearResults"
        Me.mnuDataClearResults.Text = "Clear Results"
        Me.CheckToolStripButton.Name = "CheckToolStripButton"
        Me.CheckToolStripButton.Text = "Check"
        Me.CheckToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataTestMenu.Name = "DataTestMenu"
        Me.DataTestMenu.Text = "&Test"
        Me.DataCheckMenu.Name = "DataCheckMenu"
        Me.DataCheckMenu.Text = "Chec&k"
        Me.TextOpenMenu.Name = "TextOpenMenu"
        Me.TextOpenMenu.Text = "Open..."
        Me.OpenXQueryMenu.Name = "OpenXQueryMenu"
        Me.OpenXQueryMenu.Text = "Open in XQuery Designer"
        Me.UpdateSoftwareMenu.Name = "UpdateSoftwareMenu"
        Me.UpdateSoftwareMenu.Text = "Check for Updates"
        Me.ToolsVbsEditorMenu.Name = "ToolsVbsEditorMenu"
        Me.ToolsVbsEditorMenu.Text = "VBS Editor"
        Me.ToolsTextEditorMenu.Name = "ToolsTextEditorMenu"
        Me.ToolsTextEditorMenu.Text = "Text Editor"
        Me.mnuFileSaveSchema.Name = "mnuFileSaveSchema"
        Me.mnuFileSaveSchema.Text = "Save Schema..."
        Me.ExecuteToolStripMenuOpen.Name = "ExecuteToolStripMenuOpen"
        Me.ExecuteToolStripMenuOpen.Text = "Open..."
        Me.ExportDataStoreMenu.Name = "ExportDataStoreMenu"
        Me.ExportDataStoreMenu.Text = "Export Data Store..."
        Me.ImportDataStoreMenu.Name = "ImportDataStoreMenu"
        Me.ImportDataStoreMenu.Text = "Import Data Store..."
        Me.TreeContextMoveMenu.Name = "TreeContextMoveMenu"
        Me.TreeContextMoveMenu.Text = "Move..."
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy"
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MoveToolStripButton.Name = "MoveToolStripButton"
        Me.MoveToolStripButton.Text = "Move"
        Me.MoveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditMoveMenu.Name = "EditMoveMenu"
        Me.EditMoveMenu.Text = "&Move..."
        Me.ToolsXslEditorMenu.Name = "ToolsXslEditorMenu"
        Me.ToolsXslEditorMenu.Text = "XSL Editor"
        Me.ToolsDataAdminMenu.Name = "ToolsDataAdminMenu"
        Me.ToolsDataAdminMenu.Text = "Data Administration"
        Me.ToolsDataConsoleMenu.Name = "ToolsDataConsoleMenu"
        Me.ToolsDataConsoleMenu.Text = "Data Management Tools"
        Me.DataConsoleToolStripButton.Name = "DataConsoleToolStripButton"
        Me.DataConsoleToolStripButton.Text = "Data Tools"
        Me.DataConsoleToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SystemStatusToolStripButton.Name = "SystemStatusToolStripButton"
        Me.SystemStatusToolStripButton.Text = "System Status"
        Me.SystemStatusToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolsHtmlEditorMenu.Name = "ToolsHtmlEditorMenu"
        Me.ToolsHtmlEditorMenu.Text = "HTML Editor"
        Me.ToolsReportDesignerMenu.Name = "ToolsReportDesignerMenu"
        Me.ToolsReportDesignerMenu.Text = "Report Designer"
        Me.FileSystemStatusMenu.Name = "FileSystemStatusMenu"
        Me.FileSystemStatusMenu.Text = "System Status"
        Me.FileSendMenu.Name = "FileSendMenu"
        Me.FileSendMenu.Text = "Send"
        Me.FileSendQueryMenu.Name = "FileSendQueryMenu"
        Me.FileSendQueryMenu.Text = "Query..."
        Me.FileSendResultsMenu.Name = "FileSendResultsMenu"
        Me.FileSendResultsMenu.Text = "Results..."
        Me.DataBackupDataSourceMenu.Name = "DataBackupDataSourceMenu"
        Me.DataBackupDataSourceMenu.Text = "Backup Data Source..."
        Me.DataRestoreDataSourceMenu.Name = "DataRestoreDataSourceMenu"
        Me.DataRestoreDataSourceMenu.Text = "Restore Data Source..."
        Me.FileSystemReportMenu.Name = "FileSystemReportMenu"
        Me.FileSystemReportMenu.Text = "System Report"
        Me.ToolsPythonEditorMenu.Name = "ToolsPythonEditorMenu"
        Me.ToolsPythonEditorMenu.Text = "Python Editor"
        Me.FilePropertiesMenu.Name = "FilePropertiesMenu"
        Me.FilePropertiesMenu.Text = "P&roperties..."
        Me.ToolsImportMenu.Name = "ToolsImportMenu"
        Me.ToolsImportMenu.Text = "Import..."
        Me.ViewResultsXmlMenu.Name = "ViewResultsXmlMenu"
        Me.ViewResultsXmlMenu.Text = "XML Results"
        Me.ViewResultsCsvMenu.Name = "ViewResultsCsvMenu"
        Me.ViewResultsCsvMenu.Text = "CSV Results"
        Me.ViewResultsJsonMenu.Name = "ViewResultsJsonMenu"
        Me.ViewResultsJsonMenu.Text = "JSON Results"
        Me.ViewResultsRssMenu.Name = "ViewResultsRssMenu"
        Me.ViewResultsRssMenu.Text = "RSS Results"
        Me.ViewResultsHtmlMenu.Name = "ViewResultsHtmlMenu"
        Me.ViewResultsHtmlMenu.Text = "HTML Results"
        Me.ViewDataReportMenu.Name = "ViewDataReportMenu"
        Me.ViewDataReportMenu.Text = "Data Report"
        Me.ViewResultsDataMenu.Name = "ViewResultsDataMenu"
        Me.ViewResultsDataMenu.Text = "Data Results"
        Me.DataFiltersMenu.Name = "DataFiltersMenu"
        Me.DataFiltersMenu.Text = "Data Filters..."
        Me.DataGridContextMenuOpen.Name = "DataGridContextMenuOpen"
        Me.DataGridContextMenuOpen.Text = "Open"
        Me.DataFilterToolStripButton.Name = "DataFilterToolStripButton"
        Me.DataFilterToolStripButton.Text = "Filter"
        Me.DataFilterToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataExportToolStripButton.Name = "DataExportToolStripButton"
        Me.DataExportToolStripButton.Text = "Export"
        Me.DataExportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataGridContextDataFilterMenu.Name = "DataGridContextDataFilterMenu"
        Me.DataGridContextDataFilterMenu.Text = "Data Filter..."
        Me.ToolsDataFilteringMenu.Name = "ToolsDataFilteringMenu"
        Me.ToolsDataFilteringMenu.Text = "Data Filtering"
        Me.ViewCustomSizeCellWidthMenu.Name = "ViewCustomSizeCellWidthMenu"
        Me.ViewCustomSizeCellWidthMenu.Text = "Custom Cell Widths"
        Me.DataGridContextExportMenu.Name = "DataGridContextExportMenu"
        Me.DataGridContextExportMenu.Text = "Export"
        Me.DataGridContextExportXmlMenu.Name = "DataGridContextExportXmlMenu"
        Me.DataGridContextExportXmlMenu.Text = "XML"
        Me.DataGridContextExportCsvMenu.Name = "DataGridContextExportCsvMenu"
        Me.DataGridContextExportCsvMenu.Text = "CSV"
        Me.DataGridContextExportJsonMenu.Name = "DataGridContextExportJsonMenu"
        Me.DataGridContextExportJsonMenu.Text = "JSON"
        Me.DataGridContextExportXlsxMenu.Name = "DataGridContextExportXlsxMenu"
        Me.DataGridContextExportXlsxMenu.Text = "XLSX"
        Me.DataExportMenu.Name = "DataExportMenu"
        Me.DataExportMenu.Text = "Export Data..."
        Me.FileExportResultsMenu.Name = "FileExportResultsMenu"
        Me.FileExportResultsMenu.Text = "Export Results"
        Me.FileExportXmlMenu.Name = "FileExportXmlMenu"
        Me.FileExportXmlMenu.Text = "XML"
        Me.FileExportCsvMenu.Name = "FileExportCsvMenu"
        Me.FileExportCsvMenu.Text = "CSV"
        Me.FileExportJsonMenu.Name = "FileExportJsonMenu"
        Me.FileExportJsonMenu.Text = "JSON"
        Me.FileExportXlsxMenu.Name = "FileExportXlsxMenu"
        Me.FileExportXlsxMenu.Text = "XLSX"
        Me.FileExportGridMenu.Name = "FileExportGridMenu"
        Me.FileExportGridMenu.Text = "Export Grid"
        Me.FileExportGridXmlMenu.Name = "FileExportGridXmlMenu"
        Me.FileExportGridXmlMenu.Text = "XML"
        Me.FileExportGridCsvMenu.Name = "FileExportGridCsvMenu"
        Me.FileExportGridCsvMenu.Text = "CSV"
        Me.FileExportGridJsonMenu.Name = "FileExportGridJsonMenu"
        Me.FileExportGridJsonMenu.Text = "JSON"
        Me.FileExportGridXlsxMenu.Name = "FileExportGridXlsxMenu"
        Me.FileExportGridXlsxMenu.Text = "XLSX"
        Me.ExportResultsToolStripButton.Name = "ExportResultsToolStripButton"
        Me.ExportResultsToolStripButton.Text = "Results"
        Me.ExportResultsXmlToolStripButton.Name = "ExportResultsXmlToolStripButton"
        Me.ExportResultsXmlToolStripButton.Text = "XML"
        Me.ExportResultsCsvToolStripButton.Name = "ExportResultsCsvToolStripButton"
        Me.ExportResultsCsvToolStripButton.Text = "CSV"
        Me.ExportResultsJsonToolStripButton.Name = "ExportResultsJsonToolStripButton"
        Me.ExportResultsJsonToolStripButton.Text = "JSON"
        Me.ExportResultsXlsxToolStripButton.Name = "ExportResultsXlsxToolStripButton"
        Me.ExportResultsXlsxToolStripButton.Text = "XLSX"
        Me.ExportGridToolStripButton.Name = "ExportGridToolStripButton"
        Me.ExportGridToolStripButton.Text = "Grid"
        Me.ExportGridXmlToolStripButton.Name = "ExportGridXmlToolStripButton"
        Me.ExportGridXmlToolStripButton.Text = "XML"
        Me.ExportGridCsvToolStripButton.Name = "ExportGridCsvToolStripButton"
        Me.ExportGridCsvToolStripButton.Text = "CSV"
        Me.ExportGridJsonToolStripButton.Name = "ExportGridJsonToolStripButton"
        Me.ExportGridJsonToolStripButton.Text = "JSON"
        Me.ExportGridXlsxToolStripButton.Name = "ExportGridXlsxToolStripButton"
        Me.ExportGridXlsxToolStripButton.Text = "XLSX"
        Me.OpenXmlTreeViewMenu.Name = "OpenXmlTreeViewMenu"
        Me.OpenXmlTreeViewMenu.Text = "Open"
        Me.CopyXPathXmlTreeViewMenu.Name = "CopyXPathXmlTreeViewMenu"
        Me.CopyXPathXmlTreeViewMenu.Text = "Copy XPath"
        Me.XPathMenuItem1.Name = "XPathMenuItem1"
        Me.XPathMenuItem1.Text = "Copy XPath Value"
        Me.CopySelectedMenu.Name = "CopySelectedMenu"
        Me.CopySelectedMenu.Text = "Copy Selected"
        Me.FindXmlTreeViewMenu.Name = "FindXmlTreeViewMenu"
        Me.FindXmlTreeViewMenu.Text = "Find"
        Me.ExpandXmlTreeViewMenu.Name = "ExpandXmlTreeViewMenu"
        Me.ExpandXmlTreeViewMenu.Text = "Expand"
        Me.ExpandAllXmlTreeViewMenu.Name = "ExpandAllXmlTreeViewMenu"
        Me.ExpandAllXmlTreeViewMenu.Text = "Expand All"
        Me.CollapseXmlTreeViewMenu.Name = "CollapseXmlTreeViewMenu"
        Me.CollapseXmlTreeViewMenu.Text = "Collapse"
        Me.CollapseAllXmlTreeViewMenu.Name = "CollapseAllXmlTreeViewMenu"
        Me.CollapseAllXmlTreeViewMenu.Text = "Collapse All"
        Me.RefreshXmlTreeViewMenu.Name = "RefreshXmlTreeViewMenu"
        Me.RefreshXmlTreeViewMenu.Text = "Refresh"
        Me.ToolsMenuItem1.Name = "ToolsMenuItem1"
        Me.ToolsMenuItem1.Text = "Properties..."
        Me.DataExportTreeViewMenu.Name = "DataExportTreeViewMenu"
        Me.DataExportTreeViewMenu.Text = "Export"
        Me.DataExportXmlTreeViewMenu.Name = "DataExportXmlTreeViewMenu"
        Me.DataExportXmlTreeViewMenu.Text = "XML"
        Me.DataExportJsonTreeViewMenu.Name = "DataExportJsonTreeViewMenu"
        Me.DataExportJsonTreeViewMenu.Text = "JSON"
        Me.ToolsCsvEditorMenu.Name = "ToolsCsvEditorMenu"
        Me.ToolsCsvEditorMenu.Text = "CSV Editor"
        Me.ToolsXsdEditorMenu.Name = "ToolsXsdEditorMenu"
        Me.ToolsXsdEditorMenu.Text = "XSD Editor"
        Me.ToolsDataTreeViewMenu.Name = "ToolsDataTreeViewMenu"
        Me.ToolsDataTreeViewMenu.Text = "Data Tree View"
        Me.ToolsBase64ImageMenu.Name = "ToolsBase64ImageMenu"
        Me.ToolsBase64ImageMenu.Text = "Base64 Image"
        Me.ToolsDataViewEditorMenu.Name = "ToolsDataViewEditorMenu"
        Me.ToolsDataViewEditorMenu.Text = "Data View Editor"
        Me.ToolsJsonEditorMenu.Name = "ToolsJsonEditorMenu"
        Me.ToolsJsonEditorMenu.Text = "JSON Editor"
        Me.ToolsRtfEditorMenu.Name = "ToolsRtfEditorMenu"
        Me.ToolsRtfEditorMenu.Text = "RTF Editor"
        Me.ToolsXsdDiagramsMenu.Name = "ToolsXsdDiagramsMenu"
        Me.ToolsXsdDiagramsMenu.Text = "XSD Diagrams"
        Me.ViewResultsTreeMenu.Name = "ViewResultsTreeMenu"
        Me.ViewResultsTreeMenu.Text = "Tree Results"
        Me.DataTreeContextOpenMenu.Name = "DataTreeContextOpenMenu"
        Me.DataTreeContextOpenMenu.Text = "Open Node"
        Me.SecurityMenu.Name = "SecurityMenu"
        Me.SecurityMenu.Text = "&Security"
        Me.SecurityEncryptionToolMenu.Name = "SecurityEncryptionToolMenu"
        Me.SecurityEncryptionToolMenu.Text = "Encryption Tool"
        Me.SecurityDecryptionToolMenu.Name = "SecurityDecryptionToolMenu"
        Me.SecurityDecryptionToolMenu.Text = "Decryption Tool"
        Me.SecurityAesSettingsMenu.Name = "SecurityAesSettingsMenu"
        Me.SecurityAesSettingsMenu.Text = "AES Encryption Settings..."
        Me.ToolsDrawingDesignerMenu.Name = "ToolsDrawingDesignerMenu"
        Me.ToolsDrawingDesignerMenu.Text = "Drawing Designer"
        Me.ToolsTextComparerMenu.Name = "ToolsTextComparerMenu"
        Me.ToolsTextComparerMenu.Text = "Text Comparer"
        Me.LogContextListFindMenu.Name = "LogContextListFindMenu"
        Me.LogContextListFindMenu.Text = "Find..."
        Me.ToolsJsonQueryDesignerMenu.Name = "ToolsJsonQueryDesignerMenu"
        Me.ToolsJsonQueryDesignerMenu.Text = "JSON Query Designer"
        Me.OpenJsonQueryMenu.Name = "OpenJsonQueryMenu"
        Me.OpenJsonQueryMenu.Text = "Open in JSON Query Designer"
        Me.DataOpenXQueryMenu.Name = "DataOpenXQueryMenu"
        Me.DataOpenXQueryMenu.Text = "Open in XQuery Designer"
        Me.DataOpenJsonQueryMenu.Name = "DataOpenJsonQueryMenu"
        Me.DataOpenJsonQueryMenu.Text = "Open in JSON Query Designer"
        Me.TreeFindMenu.Name = "TreeFindMenu"
        Me.TreeFindMenu.Text = "Find..."
        Me.ToolsReportExplorerMenu.Name = "ToolsReportExplorerMenu"
        Me.ToolsReportExplorerMenu.Text = "Report Explorer"
        Me.ViewReportExplorerMenu.Name = "ViewReportExplorerMenu"
        Me.ViewReportExplorerMenu.Text = "Report Explorer"
        Me.ReportExplorerToolStripButton2.Name = "ReportExplorerToolStripButton2"
        Me.ReportExplorerToolStripButton2.Text = "Report Explorer"
        Me.ReportExplorerToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DataGridContextReportExplorerMenu.Name = "DataGridContextReportExplorerMenu"
        Me.DataGridContextReportExplorerMenu.Text = "Report Explorer"
        Me.ReportExplorerXmlTreeViewMenu.Name = "ReportExplorerXmlTreeViewMenu"
        Me.ReportExplorerXmlTreeViewMenu.Text = "Report Explorer"
        Me.PasswordManagementToolStripButton2.Name = "PasswordManagementToolStripButton2"
        Me.PasswordManagementToolStripButton2.Text = "Passwords"
        Me.PasswordManagementToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolsXmlExplorerMenu.Name = "ToolsXmlExplorerMenu"
        Me.ToolsXmlExplorerMenu.Text = "XML Explorer"
        Me.ToolsDigitalStopwatchMenu.Name = "ToolsDigitalStopwatchMenu"
        Me.ToolsDigitalStopwatchMenu.Text = "Digital Stopwatch"
        Me.SecurityFileEncryptionToolMenu.Name = "SecurityFileEncryptionToolMenu"
        Me.SecurityFileEncryptionToolMenu.Text = "File Encryption Tool"
        Me.ToolsWebScrapingDesignerMenu.Name = "ToolsWebScrapingDesignerMenu"
        Me.ToolsWebScrapingDesignerMenu.Text = "Web Scraping Designer"
        Me.ToolsDataSheetsEditorMenu.Name = "ToolsDataSheetsEditorMenu"
        Me.ToolsDataSheetsEditorMenu.Text = "Data Sheets Editor"
        Me.ToolsTextCleanerMenu.Name = "ToolsTextCleanerMenu"
        Me.ToolsTextCleanerMenu.Text = "Text Cleaner"
        Me.NewDataOutputMenu.Name = "NewDataOutputMenu"
        Me.NewDataOutputMenu.Text = "Data Output"
        Me.FileNewDataOutputMenu.Name = "FileNewDataOutputMenu"
        Me.FileNewDataOutputMenu.Text = "Data Output"
        Me.ToolsPdfViewerMenu.Name = "ToolsPdfViewerMenu"
        Me.ToolsPdfViewerMenu.Text = "PDF Viewer"
        Me.ManagementMenu.Name = "ManagementMenu"
        Me.ManagementMenu.Text = "&Management"
        Me.ManagementFilePackageMenu.Name = "ManagementFilePackageMenu"
        Me.ManagementFilePackageMenu.Text = "File Packages"
        Me.ManagementPasswordMenu.Name = "ManagementPasswordMenu"
        Me.ManagementPasswordMenu.Text = "Passwords"
        Me.ToolsUtilityTextEditorMenu.Name = "ToolsUtilityTextEditorMenu"
        Me.ToolsUtilityTextEditorMenu.Text = "Utility Text Editor"
        Me.RssFeedsMenu.Name = "RssFeedsMenu"
        Me.RssFeedsMenu.Text = "RSS Feeds"
        Me.ToolsDataStoreSourceMenu.Name = "ToolsDataStoreSourceMenu"
        Me.ToolsDataStoreSourceMenu.Text = "Data Store Source..."
        Me.ToolsDataStoresMenu.Name = "ToolsDataStoresMenu"
        Me.ToolsDataStoresMenu.Text = "Data Stores..."
        '
        'Context menus
        '
        Me.DataQueriesTreeView.ContextMenuStrip = Me.TreeContextMenu
        Me.DataSourcesTreeView.ContextMenuStrip = Me.TreeContextMenu
        Me.DataReportsTreeView.ContextMenuStrip = Me.TreeContextMenu
        Me.DataExecutionPlansTreeView.ContextMenuStrip = Me.TreeContextMenu
        Me.DataOutputsTreeView.ContextMenuStrip = Me.TreeContextMenu
        Me.ExecutionLogListView.ContextMenuStrip = Me.LogContextMenu
        Me.DataTableResultsGrid.ContextMenuStrip = Me.DataGridContextMenu
        Me.DataSetResultsGrid.ContextMenuStrip = Me.DataGridContextMenu
        Me.XmlDataTreeView.ContextMenuStrip = Me.XmlDataTreeContextMenuStrip
        Me.CommandTextReport.ContextMenuStrip = Me.ExecuteContextMenuStrip
        Me.JsonDataResultsReport.ContextMenuStrip = Me.TextContextMenuStrip
        '
        'MainMenuStrip
        '
        Me.MainMenuStrip.Name = "MainMenuStrip"
        Me.MainMenuStrip.Dock = System.Windows.Forms.DockStyle.Top
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.CanOverflow = False
        '
        'TitleBarPanel
        '
        Me.TitleBarPanel.Controls.Add(Me.TitleBarLabel)
        Me.TitleBarPanel.Controls.Add(Me.LicenseStatusLabel)
        Me.TitleBarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBarPanel.Name = "TitleBarPanel"
        Me.TitleBarPanel.Size = New System.Drawing.Size(1000, 26)
        Me.TitleBarPanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TitleBarLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleBarLabel.Name = "TitleBarLabel"
        Me.TitleBarLabel.Text = "Data Administration"
        Me.TitleBarLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TitleBarLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.TitleBarLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LicenseStatusLabel.Dock = System.Windows.Forms.DockStyle.Right
        Me.LicenseStatusLabel.Name = "LicenseStatusLabel"
        Me.LicenseStatusLabel.Size = New System.Drawing.Size(200, 26)
        Me.LicenseStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LicenseStatusLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        '
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCountStatusLabel, Me.StoreNameStatusLabel, Me.ComputerNameStatusLabel, Me.ToolStripStatusLabel, Me.ExecuteProgressBar})
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ItemCountStatusLabel.Name = "ItemCountStatusLabel"
        Me.ItemCountStatusLabel.Text = "0 Items"
        Me.StoreNameStatusLabel.Name = "StoreNameStatusLabel"
        Me.ComputerNameStatusLabel.Name = "ComputerNameStatusLabel"
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Spring = True
        Me.ExecuteProgressBar.Name = "ExecuteProgressBar"
        Me.ExecuteProgressBar.Visible = False
        '
        'MainSplitContainer: the explorer on the left, the query and its results on the right
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Name = "MainSplitContainer"
        Me.MainSplitContainer.Size = New System.Drawing.Size(1000, 600)
        Me.MainSplitContainer.SplitterDistance = 280
        Me.MainSplitContainer.Panel1.Controls.Add(Me.SplitContainer5)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.QuerySplitContainerMain)
        '
        'SplitContainer5: the explorer's tabs above the properties of what is selected
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer5.Size = New System.Drawing.Size(280, 600)
        Me.SplitContainer5.SplitterDistance = 380
        Me.SplitContainer5.Panel1.Controls.Add(Me.ExplorerTabControl)
        Me.SplitContainer5.Panel2.Controls.Add(Me.MainTableLayoutPanel)
        Me.SplitContainer5.Panel2.Controls.Add(Me.DataSetTableLayoutPanel)
        Me.SplitContainer5.Panel2.Controls.Add(Me.DataTableLayoutPanel)
        '
        'ExplorerTabControl
        '
        Me.ExplorerTabControl.Controls.Add(Me.DataQueriesTabPage)
        Me.ExplorerTabControl.Controls.Add(Me.DataSourcesTabPage)
        Me.ExplorerTabControl.Controls.Add(Me.DataReportsTabPage)
        Me.ExplorerTabControl.Controls.Add(Me.DataExecutionPlansTabPage)
        Me.ExplorerTabControl.Controls.Add(Me.DataOutputsTabPage)
        Me.ExplorerTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplorerTabControl.Name = "ExplorerTabControl"
        Me.DataQueriesTabPage.Controls.Add(Me.DataQueriesTreeView)
        Me.DataQueriesTabPage.Name = "DataQueriesTabPage"
        Me.DataQueriesTabPage.Text = "Queries"
        Me.DataSourcesTabPage.Controls.Add(Me.DataSourcesTreeView)
        Me.DataSourcesTabPage.Name = "DataSourcesTabPage"
        Me.DataSourcesTabPage.Text = "Sources"
        Me.DataReportsTabPage.Controls.Add(Me.DataReportsTreeView)
        Me.DataReportsTabPage.Name = "DataReportsTabPage"
        Me.DataReportsTabPage.Text = "Reports"
        Me.DataExecutionPlansTabPage.Controls.Add(Me.DataExecutionPlansTreeView)
        Me.DataExecutionPlansTabPage.Name = "DataExecutionPlansTabPage"
        Me.DataExecutionPlansTabPage.Text = "Plans"
        Me.DataOutputsTabPage.Controls.Add(Me.DataOutputsTreeView)
        Me.DataOutputsTabPage.Name = "DataOutputsTabPage"
        Me.DataOutputsTabPage.Text = "Outputs"
        Me.DataQueriesTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataQueriesTreeView.Name = "DataQueriesTreeView"
        Me.DataQueriesTreeView.ImageList = Me.TreeViewImageList
        Me.DataSourcesTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSourcesTreeView.Name = "DataSourcesTreeView"
        Me.DataSourcesTreeView.ImageList = Me.TreeViewImageList
        Me.DataReportsTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataReportsTreeView.Name = "DataReportsTreeView"
        Me.DataReportsTreeView.ImageList = Me.TreeViewImageList
        Me.DataExecutionPlansTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataExecutionPlansTreeView.Name = "DataExecutionPlansTreeView"
        Me.DataExecutionPlansTreeView.ImageList = Me.TreeViewImageList
        Me.DataOutputsTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataOutputsTreeView.Name = "DataOutputsTreeView"
        Me.DataOutputsTreeView.ImageList = Me.TreeViewImageList
        '
        'MainTableLayoutPanel, DataSetTableLayoutPanel, DataTableLayoutPanel: the properties of the
        'data store, of a data source and of a table, one shown at a time
        '
        Me.MainTableLayoutPanel.ColumnCount = 1
        Me.MainTableLayoutPanel.RowCount = 2
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayoutPanel.Controls.Add(Me.DataStoreLabel, 0, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.MainPropertyGrid, 0, 1)
        Me.MainTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTableLayoutPanel.Name = "MainTableLayoutPanel"
        Me.DataStoreLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataStoreLabel.Name = "DataStoreLabel"
        Me.DataStoreLabel.Text = "Data Store"
        Me.DataStoreLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MainPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPropertyGrid.Name = "MainPropertyGrid"
        Me.MainPropertyGrid.ToolbarVisible = False
        Me.DataSetTableLayoutPanel.ColumnCount = 1
        Me.DataSetTableLayoutPanel.RowCount = 2
        Me.DataSetTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataSetTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.DataSetTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataSetTableLayoutPanel.Controls.Add(Me.DataSourceLabel, 0, 0)
        Me.DataSetTableLayoutPanel.Controls.Add(Me.DataSourcePropertyGrid, 0, 1)
        Me.DataSetTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSetTableLayoutPanel.Name = "DataSetTableLayoutPanel"
        Me.DataSetTableLayoutPanel.Visible = False
        Me.DataSourceLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSourceLabel.Name = "DataSourceLabel"
        Me.DataSourceLabel.Text = "Data Source"
        Me.DataSourceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DataSourcePropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSourcePropertyGrid.Name = "DataSourcePropertyGrid"
        Me.DataSourcePropertyGrid.ToolbarVisible = False
        Me.DataTableLayoutPanel.ColumnCount = 1
        Me.DataTableLayoutPanel.RowCount = 2
        Me.DataTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.DataTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataTableLayoutPanel.Controls.Add(Me.DataTableLabel, 0, 0)
        Me.DataTableLayoutPanel.Controls.Add(Me.DataTablePropertyGrid, 0, 1)
        Me.DataTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTableLayoutPanel.Name = "DataTableLayoutPanel"
        Me.DataTableLayoutPanel.Visible = False
        Me.DataTableLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTableLabel.Name = "DataTableLabel"
        Me.DataTableLabel.Text = "Data Table"
        Me.DataTableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DataTablePropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTablePropertyGrid.Name = "DataTablePropertyGrid"
        Me.DataTablePropertyGrid.ToolbarVisible = False
        '
        'QuerySplitContainerMain: the query above its results
        '
        Me.QuerySplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuerySplitContainerMain.Name = "QuerySplitContainerMain"
        Me.QuerySplitContainerMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.QuerySplitContainerMain.Size = New System.Drawing.Size(716, 600)
        Me.QuerySplitContainerMain.SplitterDistance = 220
        Me.QuerySplitContainerMain.Panel1.Controls.Add(Me.QueryPanel)
        Me.QuerySplitContainerMain.Panel2.Controls.Add(Me.OutputTabControl)
        '
        'QueryPanel
        '
        Me.QueryPanel.Controls.Add(Me.QueryTabControl)
        Me.QueryPanel.Controls.Add(Me.QueryStatusStrip)
        Me.QueryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryPanel.Name = "QueryPanel"
        Me.QueryTabControl.Controls.Add(Me.QueryTextTabPage)
        Me.QueryTabControl.Controls.Add(Me.ExecutionLogTabPage)
        Me.QueryTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryTabControl.Name = "QueryTabControl"
        Me.QueryTextTabPage.Controls.Add(Me.QueryTableLayoutPanel)
        Me.QueryTextTabPage.Name = "QueryTextTabPage"
        Me.QueryTextTabPage.Text = "Query"
        Me.QueryTableLayoutPanel.ColumnCount = 1
        Me.QueryTableLayoutPanel.RowCount = 2
        Me.QueryTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.QueryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.QueryTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.QueryTableLayoutPanel.Controls.Add(Me.CommandTextReport, 0, 0)
        Me.QueryTableLayoutPanel.Controls.Add(Me.OpenQueryButton, 0, 1)
        Me.QueryTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryTableLayoutPanel.Name = "QueryTableLayoutPanel"
        Me.CommandTextReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommandTextReport.Name = "CommandTextReport"
        Me.OpenQueryButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OpenQueryButton.Name = "OpenQueryButton"
        Me.OpenQueryButton.Size = New System.Drawing.Size(100, 24)
        Me.OpenQueryButton.Text = "Open Query..."
        Me.ExecutionLogTabPage.Controls.Add(Me.ExecutionLogListView)
        Me.ExecutionLogTabPage.Name = "ExecutionLogTabPage"
        Me.ExecutionLogTabPage.Text = "Execution Log"
        Me.ExecutionLogListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExecutionLogListView.Name = "ExecutionLogListView"
        Me.ExecutionLogListView.View = System.Windows.Forms.View.Details
        Me.ExecutionLogListView.FullRowSelect = True
        Me.ExecutionLogListView.SmallImageList = Me.SmallIconImageList
        Me.ExecutionLogListView.LargeImageList = Me.LargeIconImageList
        Me.QueryStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuerySourceStatusLabel, Me.QueryStatusLabel3, Me.LineStatusLabel, Me.ColumnStatusLabel, Me.QueryLengthStatusLabel})
        Me.QueryStatusStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.QueryStatusStrip.Name = "QueryStatusStrip"
        Me.QueryStatusStrip.SizingGrip = False
        Me.QuerySourceStatusLabel.Name = "QuerySourceStatusLabel"
        Me.QueryStatusLabel3.Name = "QueryStatusLabel3"
        Me.QueryStatusLabel3.Spring = True
        Me.LineStatusLabel.Name = "LineStatusLabel"
        Me.LineStatusLabel.Text = "Ln 1"
        Me.ColumnStatusLabel.Name = "ColumnStatusLabel"
        Me.ColumnStatusLabel.Text = "Col 1"
        Me.QueryLengthStatusLabel.Name = "QueryLengthStatusLabel"
        Me.QueryLengthStatusLabel.Text = "Length 0"
        '
        'OutputTabControl: the results, the schema and the message log
        '
        Me.OutputTabControl.Controls.Add(Me.DataViewTabPage)
        Me.OutputTabControl.Controls.Add(Me.DataSchemaTabPage)
        Me.OutputTabControl.Controls.Add(Me.MessageLogTabPage)
        Me.OutputTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutputTabControl.Name = "OutputTabControl"
        Me.DataViewTabPage.Controls.Add(Me.ResultsTabControl)
        Me.DataViewTabPage.Controls.Add(Me.ResultsStatusStrip)
        Me.DataViewTabPage.Name = "DataViewTabPage"
        Me.DataViewTabPage.Text = "Results"
        Me.ResultsStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResultsRowCountLabel})
        Me.ResultsStatusStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ResultsStatusStrip.Name = "ResultsStatusStrip"
        Me.ResultsStatusStrip.SizingGrip = False
        Me.ResultsRowCountLabel.Name = "ResultsRowCountLabel"
        Me.ResultsRowCountLabel.Text = "0 Rows"
        Me.DataSchemaTabPage.Controls.Add(Me.TableLayoutPanel7)
        Me.DataSchemaTabPage.Name = "DataSchemaTabPage"
        Me.DataSchemaTabPage.Text = "Schema"
        Me.MessageLogTabPage.Controls.Add(Me.MessageLogTextEditor)
        Me.MessageLogTabPage.Name = "MessageLogTabPage"
        Me.MessageLogTabPage.Text = "Messages"
        Me.MessageLogTextEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageLogTextEditor.Name = "MessageLogTextEditor"
        '
        'ResultsTabControl: one page for each view of the results
        '
        Me.ResultsTabControl.Controls.Add(Me.DataResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.XmlResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.CsvResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.JsonResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.RssResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.HtmlResultsTabPage)
        Me.ResultsTabControl.Controls.Add(Me.DataReportTabPage)
        Me.ResultsTabControl.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.ResultsTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsTabControl.Name = "ResultsTabControl"
        Me.DataResultsTabPage.Controls.Add(Me.DataTableResultsGrid)
        Me.DataResultsTabPage.Controls.Add(Me.DataSetResultsGrid)
        Me.DataResultsTabPage.Controls.Add(Me.XmlDataTreeView)
        Me.DataResultsTabPage.Controls.Add(Me.WaitDialControl)
        Me.DataResultsTabPage.Name = "DataResultsTabPage"
        Me.DataResultsTabPage.Text = "Data"
        Me.DataTableResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTableResultsGrid.Name = "DataTableResultsGrid"
        Me.DataTableResultsGrid.DataSource = Me.DataBindingSource
        Me.DataTableResultsGrid.AllowUserToAddRows = False
        Me.DataTableResultsGrid.ReadOnly = True
        Me.DataSetResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSetResultsGrid.Name = "DataSetResultsGrid"
        Me.DataSetResultsGrid.ReadOnly = True
        Me.DataSetResultsGrid.Visible = False
        Me.XmlDataTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataTreeView.Name = "XmlDataTreeView"
        Me.XmlDataTreeView.ImageList = Me.DataTreeImageList
        Me.XmlDataTreeView.Visible = False
        Me.WaitDialControl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WaitDialControl.Name = "WaitDialControl"
        Me.WaitDialControl.Size = New System.Drawing.Size(64, 64)
        Me.WaitDialControl.Visible = False
        Me.XmlResultsTabPage.Controls.Add(Me.OpenXmlLayoutPanel)
        Me.XmlResultsTabPage.Name = "XmlResultsTabPage"
        Me.XmlResultsTabPage.Text = "XML"
        Me.OpenXmlLayoutPanel.ColumnCount = 3
        Me.OpenXmlLayoutPanel.RowCount = 2
        Me.OpenXmlLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OpenXmlLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.OpenXmlLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.OpenXmlLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OpenXmlLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.OpenXmlLayoutPanel.Controls.Add(Me.XmlDataResultsControl, 0, 0)
        Me.OpenXmlLayoutPanel.SetColumnSpan(Me.XmlDataResultsControl, 3)
        Me.OpenXmlLayoutPanel.Controls.Add(Me.XQueryButton, 1, 1)
        Me.OpenXmlLayoutPanel.Controls.Add(Me.OpenXmlButton, 2, 1)
        Me.OpenXmlLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenXmlLayoutPanel.Name = "OpenXmlLayoutPanel"
        Me.XmlDataResultsControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataResultsControl.Name = "XmlDataResultsControl"
        Me.XQueryButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XQueryButton.Name = "XQueryButton"
        Me.XQueryButton.Text = "XQuery..."
        Me.OpenXmlButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenXmlButton.Name = "OpenXmlButton"
        Me.OpenXmlButton.Text = "Open XML..."
        Me.CsvResultsTabPage.Controls.Add(Me.CsvOpenLayoutPanel)
        Me.CsvResultsTabPage.Name = "CsvResultsTabPage"
        Me.CsvResultsTabPage.Text = "CSV"
        Me.CsvOpenLayoutPanel.ColumnCount = 2
        Me.CsvOpenLayoutPanel.RowCount = 2
        Me.CsvOpenLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CsvOpenLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.CsvOpenLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CsvOpenLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.CsvOpenLayoutPanel.Controls.Add(Me.CsvDataResultsWrapper, 0, 0)
        Me.CsvOpenLayoutPanel.SetColumnSpan(Me.CsvDataResultsWrapper, 2)
        Me.CsvOpenLayoutPanel.Controls.Add(Me.OpenCsvButton, 1, 1)
        Me.CsvOpenLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CsvOpenLayoutPanel.Name = "CsvOpenLayoutPanel"
        Me.CsvDataResultsWrapper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CsvDataResultsWrapper.Name = "CsvDataResultsWrapper"
        Me.OpenCsvButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenCsvButton.Name = "OpenCsvButton"
        Me.OpenCsvButton.Text = "Open CSV..."
        Me.JsonResultsTabPage.Controls.Add(Me.TableLayoutPanel9)
        Me.JsonResultsTabPage.Name = "JsonResultsTabPage"
        Me.JsonResultsTabPage.Text = "JSON"
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.JsonDataResultsReport, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.JsonDataResultsReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JsonDataResultsReport.Name = "JsonDataResultsReport"
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OpenJsonQueryButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OpenJsonButton, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.OpenJsonQueryButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenJsonQueryButton.Name = "OpenJsonQueryButton"
        Me.OpenJsonQueryButton.Text = "JSON Query..."
        Me.OpenJsonButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenJsonButton.Name = "OpenJsonButton"
        Me.OpenJsonButton.Text = "Open JSON..."
        Me.RssResultsTabPage.Controls.Add(Me.TableLayoutPanel4)
        Me.RssResultsTabPage.Name = "RssResultsTabPage"
        Me.RssResultsTabPage.Text = "RSS"
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.RssDataReportViewer, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.RssDataReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RssDataReportViewer.Name = "RssDataReportViewer"
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.OpenRssReportButton, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.OpenRssReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenRssReportButton.Name = "OpenRssReportButton"
        Me.OpenRssReportButton.Text = "Open Report..."
        Me.HtmlResultsTabPage.Controls.Add(Me.TableLayoutPanel6)
        Me.HtmlResultsTabPage.Name = "HtmlResultsTabPage"
        Me.HtmlResultsTabPage.Text = "HTML"
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.HtmlReportPanel, 0, 0)
        Me.TableLayoutPanel6.SetColumnSpan(Me.HtmlReportPanel, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.RefreshHtmlReportButton, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.OpenHtmlReportButton, 2, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.HtmlReportPanel.Controls.Add(Me.HtmlReportViewerControl)
        Me.HtmlReportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HtmlReportPanel.Name = "HtmlReportPanel"
        Me.HtmlReportViewerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HtmlReportViewerControl.Name = "HtmlReportViewerControl"
        Me.RefreshHtmlReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RefreshHtmlReportButton.Name = "RefreshHtmlReportButton"
        Me.RefreshHtmlReportButton.Text = "Refresh"
        Me.OpenHtmlReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenHtmlReportButton.Name = "OpenHtmlReportButton"
        Me.OpenHtmlReportButton.Text = "Open HTML..."
        Me.DataReportTabPage.Controls.Add(Me.DataReportTableLayoutPanel)
        Me.DataReportTabPage.Name = "DataReportTabPage"
        Me.DataReportTabPage.Text = "Report"
        Me.DataReportTableLayoutPanel.ColumnCount = 1
        Me.DataReportTableLayoutPanel.RowCount = 2
        Me.DataReportTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataReportTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataReportTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.DataReportTableLayoutPanel.Controls.Add(Me.DataReportOpenLayout, 0, 1)
        Me.DataReportTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataReportTableLayoutPanel.Name = "DataReportTableLayoutPanel"
        Me.DataReportOpenLayout.ColumnCount = 3
        Me.DataReportOpenLayout.RowCount = 1
        Me.DataReportOpenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataReportOpenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.DataReportOpenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.DataReportOpenLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DataReportOpenLayout.Controls.Add(Me.RefreshReportButton, 1, 0)
        Me.DataReportOpenLayout.Controls.Add(Me.PreviewReportButton, 2, 0)
        Me.DataReportOpenLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataReportOpenLayout.Name = "DataReportOpenLayout"
        Me.RefreshReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RefreshReportButton.Name = "RefreshReportButton"
        Me.RefreshReportButton.Text = "Refresh"
        Me.PreviewReportButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewReportButton.Name = "PreviewReportButton"
        Me.PreviewReportButton.Text = "Preview..."
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.XmlDataSchemaControl, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.XmlDataSchemaControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataSchemaControl.Name = "XmlDataSchemaControl"
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.OpenXsdButton, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.OpenXsdButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenXsdButton.Name = "OpenXsdButton"
        Me.OpenXsdButton.Text = "Open XSD..."
        '
        'Timers and workers
        '
        Me.RefreshTimer.Interval = 60000
        Me.QueryBarTimer.Interval = 500
        Me.ProgressTimer.Interval = 250
        Me.ExecuteBackgroundWorker.WorkerReportsProgress = True
        Me.ExecuteBackgroundWorker.WorkerSupportsCancellation = True
        Me.LoadBackgroundWorker.WorkerReportsProgress = True
        Me.LoadBackgroundWorker.WorkerSupportsCancellation = True
        Me.SaveFileDialog.Filter = "XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSON files (*.json)|*.json|All files (*.*)|*.*"
        Me.TreeViewImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.TreeViewImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIconImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.SmallIconImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.LargeIconImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.LargeIconImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.DataTreeImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataTreeImageList.ImageSize = New System.Drawing.Size(16, 16)
        '
        'frmDataAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Controls.Add(Me.TitleBarPanel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.Controls.Add(Me.MainMenuStrip)
        MyBase.MainMenuStrip = Me.MainMenuStrip
        Me.KeyPreview = True
        Me.Name = "frmDataAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Indigo DQM - Data Administration"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region

    ''' <summary>
    ''' A Structure, so it is never Nothing and starts at its default value.
    ''' </summary>
    Private ComponentGuid As System.Guid
    Private IsLoaded As Boolean
    ''' <summary>
    ''' Short holds only -32,768 to 32,767. Assigning a larger Integer raises OverflowException
    ''' while integer overflow checks are on, as they are by default.
    ''' </summary>
    Private ScrollOffsetX As Short
    ''' <summary>
    ''' A Short like ScrollOffsetX, with the same overflow limit.
    ''' </summary>
    Private ScrollOffsetY As Short
    Private IsScrolling As Boolean
    ''' <summary>
    ''' Starts False, like every Boolean field here.
    ''' </summary>
    Private IsDirty As Boolean
    ''' <summary>
    ''' This is Nothing until a mouse event has been stored, so readers must check for Nothing
    ''' first.
    ''' </summary>
    Private LastMouseEventArgs As System.Windows.Forms.MouseEventArgs
    ''' <summary>
    ''' Holds the enum default until assigned.
    ''' </summary>
    Private CurrentExecuteStatus As MIROVAN.DataAssetEngine.ExecuteStatus
    ''' <summary>
    ''' This starts as Color.Empty until assigned. IsEmpty is True for that value, and it paints as
    ''' fully transparent.
    ''' </summary>
    Private HighlightColor As System.Drawing.Color
    ''' <summary>
    ''' These Current* references start as Nothing, so readers must check before using them.
    ''' </summary>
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
    ''' <summary>
    ''' Nothing until a log is assigned.
    ''' </summary>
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
    ''' <summary>
    ''' Nothing until a schedule is assigned.
    ''' </summary>
    Private CurrentSchedule As MIROVAN.DataAssetEngine.DataScheduleBase
    ''' <summary>
    ''' These file names start as Nothing, not an empty string. VB's = operator treats Nothing and
    ''' "" as equal, but members such as Length throw NullReferenceException on Nothing.
    ''' String.IsNullOrEmpty covers both cases.
    ''' </summary>
    Private QueryFileName As String
    ''' <summary>
    ''' Starts as Nothing like QueryFileName, with the same String.IsNullOrEmpty advice.
    ''' </summary>
    Private ReportFileName As String
    ''' <summary>
    ''' This holds DialogResult.None until assigned.
    ''' </summary>
    Private DialogResultValue As System.Windows.Forms.DialogResult
    ''' <summary>
    ''' Nothing until a dialog is created for it.
    ''' </summary>
    Private ReportViewerDialog As MIROVAN.DataAssetDesigner.ReportViewerDialog
    ''' <summary>
    ''' Both are Nothing until created, so they must exist before printing starts or before they are
    ''' handed to PageSetupDialog.
    ''' </summary>
    Private PrintDocument As System.Drawing.Printing.PrintDocument
    Private PrinterSettings As System.Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' These form references are Nothing until created. Once a form is closed and disposed, the
    ''' field still points at the disposed object unless it is cleared.
    ''' </summary>
    Private DataExportForm As MIROVAN.DataAssetDesigner.DataExportForm
    Private SearchTextForm As MIROVAN.DataAssetDesigner.frmSearchText
    ''' <summary>
    ''' A second instance of the same type, separate from SearchTextForm.
    ''' </summary>
    Private SearchTextFormSecondary As MIROVAN.DataAssetDesigner.frmSearchText
    ''' <summary>
    ''' Being WithEvents, handlers declared with Handles DataProcessing2 move with whatever object
    ''' is assigned here.
    ''' </summary>
    Friend WithEvents DataProcessing2 As MIROVAN.DataAssetEngine.DataProcessing
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private IsProcessing As Boolean
    ''' <summary>
    ''' These are public fields, not properties. Any caller may change them at any time, with no
    ''' validation and no notice to this form.
    ''' </summary>
    Public ReportingView As Boolean
    ''' <summary>
    ''' Not created in InitializeComponent. An assigned viewer shows only after being added to some
    ''' control's Controls collection.
    ''' </summary>
    Public SQLReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    ''' <summary>
    ''' Only HtmlReportViewerControl, of this same type, is WithEvents. Events of DRSReportViewer
    ''' need AddHandler, and RemoveHandler when the instance is replaced.
    ''' </summary>
    Public DRSReportViewer As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    ''' <summary>
    ''' InitializeComponent creates this control last and docks it Fill inside HtmlReportPanel on
    ''' the HTML results page.
    ''' </summary>
    Friend WithEvents HtmlReportViewerControl As MIROVAN.DataAssetDesigner.HTMLDataReportViewer
    Private ReportTitle As String
    Private ReportPath As String
    ''' <summary>
    ''' WithEvents, so Handles-clause handlers follow whichever progress form is assigned. It is
    ''' Nothing until then.
    ''' </summary>
    Friend WithEvents ExecutionProgressForm As frmExecutionProgress
    ''' <summary>
    ''' These report settings are public fields like ReportingView, so they carry the same lack of
    ''' validation and change notice.
    ''' </summary>
    Public ReportType As MIROVAN.DataAssetEngine.DataReport.ReportTypes
    Public ReportSource As MIROVAN.DataAssetEngine.DataStore.ResourceSources
    ''' <summary>
    ''' Public and Nothing until set, like ReportRDL below.
    ''' </summary>
    Public ReportFile As String
    Public ReportRDL As String
    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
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
