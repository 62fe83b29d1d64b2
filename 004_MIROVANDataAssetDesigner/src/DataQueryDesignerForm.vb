Imports System.Xml
Imports System.Xml.Schema
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports MIROVAN.PasswordVault
Imports MIROVAN.DataConnect

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataAssetEngine

Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Actions
Imports ICSharpCode.TextEditor.Document
Imports MIROVAN.EnhControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DataQueryDesignerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    ''' <summary>
    ''' Declared without an initializer, so it stays Nothing until something assigns it; any code
    ''' that disposes it has to test for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every control field below is declared WithEvents, so a Handles clause follows whatever
    ''' object the field holds at the moment. Assigning a new object moves the handlers to it, and
    ''' assigning Nothing detaches them. Friend fields can be reached by any type in this assembly.
    ''' Narrowing one to Private is only safe when nothing else in the assembly reads it.
    ''' </summary>
    Friend WithEvents splitContainer1 As SplitContainer
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents _imgList As System.Windows.Forms.ImageList
    Friend WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _mnuHideThisTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuShowAllTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuHelpItem_4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpReadMe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTechSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpMIROVAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuHelpItem_8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpHardwareID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpLicenseInfo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCheckSql As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnViewResults As System.Windows.Forms.ToolStripButton
    Private WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents QueryContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuerySaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuerySelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryUndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryRedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents QueryPasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog on a PageSetupDialog throws ArgumentException unless at least one of Document,
    ''' PageSettings or PrinterSettings has been set beforehand.
    ''' </summary>
    Private WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Private WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ShowLineNumbersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripStatusConnected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryExecuteToolStripMenuRun As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditUndoSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents XMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents XMLContextMenuSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents XMLContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents XMLContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents DataGridContextMenuSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataGridContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataGridContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents tabOutput As System.Windows.Forms.TabControl
    Friend WithEvents tabDataView As System.Windows.Forms.TabPage
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents tabDataResults As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This is the older DataGrid control, not a DataGridView. It can bind to a whole DataSet and
    ''' let the user move between its tables, which the DataTable grid declared further down does
    ''' not do.
    ''' </summary>
    Friend WithEvents DataSetResultsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents tabXMLResults As System.Windows.Forms.TabPage
    Private WithEvents XMLResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XmlDataResults As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents tabMessageLog As System.Windows.Forms.TabPage
    Private WithEvents ResultsStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResultsStripRowCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
    Private WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    Private WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuStop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDataSend As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDataSendQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResultTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents DataTableResultsGrid As ADGV.AdvancedDataGridView
    ''' <summary>
    ''' A filter or sort set through a BindingSource changes only the rows that are shown. The rows
    ''' in the underlying table are left as they are, so exports that read the table directly still
    ''' see every row.
    ''' </summary>
    Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
    Private WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Private WithEvents DataSchemaTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents DataSchemaPropertyGrid As System.Windows.Forms.PropertyGrid
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataTableProperties As System.Windows.Forms.Label
    Friend WithEvents DataTablePropertyGrid As System.Windows.Forms.PropertyGrid
    Private WithEvents SchemaTreeTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents OpenXMLTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnXQuery As System.Windows.Forms.Button
    Private WithEvents btnOpenXML As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so no control on this form may be touched from there.
    ''' When the worker is started from the UI thread, ProgressChanged and RunWorkerCompleted are
    ''' raised back on that thread. CancelAsync only sets CancellationPending, and it throws unless
    ''' WorkerSupportsCancellation is True. The DoWork code has to poll the flag and set e.Cancel
    ''' itself, or a stop request has no effect.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Private WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabQueryView As System.Windows.Forms.TabControl
    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This and txtMessageLog share the same editor wrapper type. An edit action meant for the
    ''' query text has to be sent to the right instance, because a handler only knows which one
    ''' raised it through its sender.
    ''' </summary>
    Friend WithEvents txtCommandText As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents tabSchema As System.Windows.Forms.TabPage
    Private WithEvents XmlDataSchema As ICSharpCode.XmlEditor.XmlEditorControl
    Private WithEvents SchemaContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents SaveSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopySchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SelectAllSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PrintSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PreviewSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RefreshSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AutoSizeGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutoSizeColumnHeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutoSizeCellWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents QueryFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolsItemSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ClearResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
    Private WithEvents XQueryOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents XMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLViewOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PasteSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PasteSelectedToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SELECTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents INSERTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UPDATEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DELETEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tabJSonResults As System.Windows.Forms.TabPage
    Private WithEvents JSonResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnOpenJson As System.Windows.Forms.Button
    Friend WithEvents JSonDataResults As MIROVAN.EnhControls.TextReport
    Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabSchemaView As System.Windows.Forms.TabControl
    Friend WithEvents tabTables As System.Windows.Forms.TabPage
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents tabXML As System.Windows.Forms.TabPage
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Private WithEvents imgTreeList As System.Windows.Forms.ImageList
    Private WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents InsertXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XPathToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PropertiesXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents SnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertSnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QuerySnippetContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, or setting it throws
    ''' ArgumentOutOfRangeException. With the default range of 0 to 100, a step count of 250 must be
    ''' scaled first. For example, 125 of 250 becomes 125 * 100 \ 250 = 50.
    ''' </summary>
    Private WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QueryDeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QueryReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ClearFilterToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDataFilters As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDataClearFilters As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataGridContextMenuDataFilter As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenuClearFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    Friend WithEvents tlpDiagram As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    Friend WithEvents pnlXPath As System.Windows.Forms.Panel
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Private WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DiagramPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DiagramPrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DiagramFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DiagramRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ShowDataXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDataSchemaDiagram As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataTreeContextMenuOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDataExport As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportResults As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportXML As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportCSV As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportJSon As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportGrid As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportGridXML As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportGridCSV As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportGridJson As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileExportGridXLSX As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DiagramZoomInStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DiagramZoomOutStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FilterDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents mnuDataFilterDesigner As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Private WithEvents TitleBar1 As System.Windows.Forms.Label
    Private WithEvents lblDataView As System.Windows.Forms.Label
    Private WithEvents FindTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FindXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileSaveProject As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileSaveProjectAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileCloseProject As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OperatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertOperatorContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertFieldContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FieldToolStripMenuButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolsItemProjectEditorDesigner As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ConstantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertExpressionContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExpressionToolStripSeparator As System.Windows.Forms.ToolStripSeparator

#Region "Fields"
    Private _mruManager As MIROVAN.UtilityLibrary.MRUFileManager

    ''' <summary>
    ''' These status strings start as Nothing, not as empty strings. String.Length or a method call
    ''' on one of them throws until it has been assigned.
    ''' </summary>
    Private strStatus As String
    Private strFormatStatus As String
    Private strQueryResultStatus As String
    Private bPageSetupSet As Boolean
    ''' <summary>
    ''' A PrintDocument holds its own PrinterSettings and DefaultPageSettings. Settings kept in a
    ''' separate field only reach a print job when they are copied onto the document before
    ''' printing.
    ''' </summary>
    Private documentToPrint As Printing.PrintDocument
    Private pr As PrinterSettings
    Private bContainXSD As Boolean
    Private bAutoOpenXML As Boolean
    Private bChangedCommandText As Boolean
    Private strPrevFindText As String

    Private _xmlSchema As System.Xml.Schema.XmlSchema
    ''' <summary>
    ''' Nothing and an empty array are different states here. Code that loops over this field needs
    ''' a Nothing check, while an empty array just loops zero times.
    ''' </summary>
    Private _qualifiedNames As System.Xml.XmlQualifiedName()
    Private _diagram As XSDDiagram.Rendering.Diagram
    Private _schema As XSDDiagram.Schema
    Private _diagramPrinter As XSDDiagram.Rendering.DiagramPrinter
    ''' <summary>
    ''' All three flags start as False. bFirstTime in particular is False until some code sets it to
    ''' True, whatever its name suggests.
    ''' </summary>
    Private bExpanded As Boolean
    Private bFirstTime As Boolean
    Private bDiagramLoaded As Boolean
    ''' <summary>
    ''' Rectangle is a structure, so this field is never Nothing. Before any assignment it equals
    ''' Rectangle.Empty, with X, Y, Width and Height all 0. Reading it into a local makes a copy,
    ''' and changing the copy leaves the field as it was.
    ''' </summary>
    Private _diagramBounds As System.Drawing.Rectangle
    Private _diagramRenderer As XSDDiagram.Rendering.DiagramGdiRenderer
    ''' <summary>
    ''' Reading a missing key through the Item indexer throws KeyNotFoundException, whereas
    ''' TryGetValue returns False. Whether two keys that differ only in case count as equal depends
    ''' on the comparer passed when the dictionary is created. With none, the default string
    ''' comparison is ordinal and case-sensitive.
    ''' </summary>
    Private _xsdObjects As IDictionary(Of String, XSDDiagram.XSDObject)
    Private _selectedDiagramItem As XSDDiagram.Rendering.DiagramItem
    Private _dataCommandQuery As DataCommandQuery
    Private _fileName As String
    ''' <summary>
    ''' This is a public field and an array, so any caller can replace it or change its elements at
    ''' any time, and it is Nothing until assigned. Code that reads it needs a Nothing check and
    ''' should not assume its contents stay the same between calls.
    ''' </summary>
    Public AllowedProviders As DataSourceTypes()
    Private _filterProject As DataQueryFilterProject
    Private _originalQuery As DataCommandQuery
    Private _dataSchema As DataSchema
    ''' <summary>
    ''' Starts as False, so a new form counts as unmodified until something sets the flag.
    ''' </summary>
    Private _projectModified As Boolean
    Private _projectFileName As String
    Private _connectionName As String
    Private _dataNamespace As DataNamespace
    Private _dataSourceType As DataSourceTypes
    Private _dataSourcePath As String
    Private _dataProcessing As DataProcessing
    ''' <summary>
    ''' Both lists are Nothing until created. Calling Add or Count on them before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private _fieldList As List(Of MIROVAN.UtilityLibrary.MyList)
    Private _operatorList As List(Of MIROVAN.UtilityLibrary.MyList)
    Private _dataSetFilters As DataSetFilters
    ''' <summary>
    ''' A form opened with Show is disposed when it closes, so a reference kept here cannot be shown
    ''' again and must be recreated. A form opened with ShowDialog is only hidden on close and can
    ''' be reused.
    ''' </summary>
    Private _exportForm As DataExportForm

#End Region

End Class
