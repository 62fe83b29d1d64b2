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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.splitContainer1 = New SplitContainer()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me._imgList = New System.Windows.Forms.ImageList(Me.components)
        Me._mnuTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._mnuHideThisTable = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuShowAllTables = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePreviewReport = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpItem_4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpReadMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTechSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpMIROVAN = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpItem_8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpHardwareID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpLicenseInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenDataSource = New System.Windows.Forms.ToolStripButton()
        Me._btnProperties = New System.Windows.Forms.ToolStripButton()
        Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCheckSql = New System.Windows.Forms.ToolStripButton()
        Me._btnViewResults = New System.Windows.Forms.ToolStripButton()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.QueryContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.QuerySaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuerySelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryUndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryRedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.btnExecute = New System.Windows.Forms.ToolStripButton()
        Me.QueryPasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me._mnuView_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ShowLineNumbersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCloseDataSource = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripStatusConnected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryExecuteToolStripMenuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndoSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.XMLContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.XMLContextMenuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLContextMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLContextMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLContextMenuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.newToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridContextMenuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.tabOutput = New System.Windows.Forms.TabControl()
        Me.tabDataView = New System.Windows.Forms.TabPage()
        Me.tabResults = New System.Windows.Forms.TabControl()
        Me.tabDataResults = New System.Windows.Forms.TabPage()
        Me.DataSetResultsGrid = New System.Windows.Forms.DataGrid()
        Me.tabXMLResults = New System.Windows.Forms.TabPage()
        Me.XMLResultsTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.XmlDataResults = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.tabMessageLog = New System.Windows.Forms.TabPage()
        Me.ResultsStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultsStripRowCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnStopExecute = New System.Windows.Forms.ToolStripButton()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.WaitDial1 = New MIROVAN.EnhControls.WaitDial()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSendQuery = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSendResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.DataTableResultsGrid = New ADGV.AdvancedDataGridView()
        Me.bindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.DataSchemaTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.DataSchemaPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDataTableProperties = New System.Windows.Forms.Label()
        Me.DataTablePropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.SchemaTreeTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OpenXMLTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnXQuery = New System.Windows.Forms.Button()
        Me.btnOpenXML = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuViewReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabQueryView = New System.Windows.Forms.TabControl()
        Me.tabCommand = New System.Windows.Forms.TabPage()
        Me.txtCommandText = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.DataQuery_ProjectEditor = New DataQueryProjectEditor()
        Me.DataQuery_SchemaEditor = New DataQuerySchemaEditor()
        Me.DataQuery_DataViewer = New DataQueryDataViewer()
        Me.DataQuery_BuilderEditor = New DataQueryBuilderEditor()
        Me.RowTitleFolderNameLabel = New System.Windows.Forms.Label()
        Me.FileNameTextBox = New System.Windows.Forms.TextBox()
        Me.DataSourceNameTextBox = New System.Windows.Forms.TextBox()
        Me.tabSchema = New System.Windows.Forms.TabPage()
        Me.XmlDataSchema = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.SchemaContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoSizeGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSizeColumnHeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSizeCellWidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.UndoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoRedoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutCopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemSettingsAndOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClearResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMessageLog = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.XQueryOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLViewOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteSelectedToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SELECTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSERTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UPDATEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DELETEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyXPathXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabJSonResults = New System.Windows.Forms.TabPage()
        Me.JSonResultsTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOpenJson = New System.Windows.Forms.Button()
        Me.JSonDataResults = New MIROVAN.EnhControls.TextReport()
        Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabSchemaView = New System.Windows.Forms.TabControl()
        Me.tabTables = New System.Windows.Forms.TabPage()
        Me.trvSchema = New System.Windows.Forms.TreeView()
        Me.tabXML = New System.Windows.Forms.TabPage()
        Me.XmlDataTree = New MIROVAN.EnhControls.XMLTreeView()
        Me.imgTreeList = New System.Windows.Forms.ImageList(Me.components)
        Me.XMLTreeViewContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertXPathXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XPathToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SnippetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSnippetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuerySnippetContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataFilterToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClearFilterToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataFilters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataClearFilters = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuDataFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuClearFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabDiagram = New System.Windows.Forms.TabPage()
        Me.tlpDiagram = New System.Windows.Forms.TableLayoutPanel()
        Me.XsdDiagramCtl = New XSDDiagramCtl()
        Me.pnlXPath = New System.Windows.Forms.Panel()
        Me.btnCopyXPath = New System.Windows.Forms.Button()
        Me.txtXPath = New System.Windows.Forms.TextBox()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.DiagramContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DiagramExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.expandOneLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramOpenXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramPrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDataXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataSchemaDiagram = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataNamespace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataTreeContextMenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportJSon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportXLSX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportGridXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportGridCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportGridJson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportGridXLSX = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomInStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomOutStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterDesignerToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuDataFilterDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.lblDataView = New System.Windows.Forms.Label()
        Me.FindTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GUIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProjectAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.FieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertOperatorContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertFieldContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FieldToolStripMenuButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemProjectEditorDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConstantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertExpressionContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpressionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.splitContainer1.SuspendLayout()
        Me.pnlOKCancel.SuspendLayout()
        Me._mnuTree.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.QueryContextMenuStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.XMLContextMenuStrip.SuspendLayout()
        Me.DataGridContextMenu.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.tabOutput.SuspendLayout()
        Me.tabDataView.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.tabDataResults.SuspendLayout()
        Me.tabXMLResults.SuspendLayout()
        Me.XMLResultsTableLayoutPanel.SuspendLayout()
        Me.tabMessageLog.SuspendLayout()
        Me.ResultsStatusStrip.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.ResultTableLayoutPanel.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.DataSchemaTableLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SchemaTreeTableLayoutPanel.SuspendLayout()
        Me.OpenXMLTableLayoutPanel.SuspendLayout()
        Me.tabQueryView.SuspendLayout()
        Me.tabCommand.SuspendLayout()
        Me.tabSchema.SuspendLayout()
        Me.SchemaContextMenuStrip.SuspendLayout()
        Me.tabJSonResults.SuspendLayout()
        Me.JSonResultsTableLayoutPanel.SuspendLayout()
        Me.tabSchemaView.SuspendLayout()
        Me.tabTables.SuspendLayout()
        Me.tabXML.SuspendLayout()
        Me.XMLTreeViewContextMenuStrip.SuspendLayout()
        Me.tabDiagram.SuspendLayout()
        Me.tlpDiagram.SuspendLayout()
        Me.pnlXPath.SuspendLayout()
        Me.DiagramContextMenuStrip.SuspendLayout()
        Me.tlpTitleBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitContainer1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.tabSchemaView)
        Me.splitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Size = New System.Drawing.Size(1000, 540)
        Me.splitContainer1.SplitterDistance = 300
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me.lblStatus)
        Me.pnlOKCancel.Controls.Add(Me.DataSourceNameTextBox)
        Me.pnlOKCancel.Controls.Add(Me.FileNameTextBox)
        Me.pnlOKCancel.Controls.Add(Me.RowTitleFolderNameLabel)
        Me.pnlOKCancel.Controls.Add(Me.WaitDial1)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Height = 32
        Me.pnlOKCancel.Padding = New System.Windows.Forms.Padding(3)
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.AutoSize = True
        Me.lblStatus.AutoSize = False
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.Text = "OK"
        '
        '_imgList
        '
        '
        '_mnuTree
        '
        Me._mnuTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuHideThisTable, Me._mnuShowAllTables, Me.toolStripMenuItem1, Me.DataTreeContextMenuOpen, Me.FindTreeViewContextMenu, Me.ToolStripSeparator50, Me.RefreshTreeContextMenu, Me.ToolStripSeparator34, Me.TreeContextMenuProperties, Me.ToolStripSeparator1, Me.CancelToolStripMenuItem1})
        Me._mnuTree.Name = "_mnuTree"
        '
        '_mnuHideThisTable
        '
        Me._mnuHideThisTable.Name = "_mnuHideThisTable"
        Me._mnuHideThisTable.Text = "Hide This Table"
        '
        '_mnuShowAllTables
        '
        Me._mnuShowAllTables.Name = "_mnuShowAllTables"
        Me._mnuShowAllTables.Text = "Show All Tables"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        '
        'TreeContextMenuProperties
        '
        Me.TreeContextMenuProperties.Name = "TreeContextMenuProperties"
        Me.TreeContextMenuProperties.Text = "Tree Context Menu Properties"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuData, Me.mnuToolsMain, Me.mnuHelp})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolStripMenuItem, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileClose, Me.ToolStripSeparator52, Me.mnuFileOpenProject, Me.mnuFileSaveProject, Me.mnuFileSaveProjectAs, Me.mnuFileCloseProject, Me.ToolStripSeparator53, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.ConnectToolStripSeparator, Me.mnuFileExportResults, Me.mnuFileExportGrid, Me.ToolStripSeparator3, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePreviewReport, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me._mnuFileItem_13, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save As"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mnuFilePreviewReport
        '
        Me.mnuFilePreviewReport.Name = "mnuFilePreviewReport"
        Me.mnuFilePreviewReport.Text = "Preview Report"
        '
        '_mnuFileItem_13
        '
        Me._mnuFileItem_13.Name = "_mnuFileItem_13"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuViewMain
        '
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuView_1, Me.ShowDataToolStripMenuItem, Me.ShowDataXMLToolStripMenuItem, Me.mnuViewDataXSD, Me.ToolStripSeparator10, Me.ShowLineNumbersToolStripMenuItem, Me.ToolStripSeparator38, Me.ToolStripSeparator45, Me.mnuViewReload, Me.mnuViewRefresh})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "View"
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "View Refresh"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me._mnuHelpItem_4, Me.mnuHelpReadMe, Me.mnuHelpTechSupport, Me.mnuHelpMIROVAN, Me._mnuHelpItem_8, Me.mnuHelpHardwareID, Me.mnuHelpLicenseInfo, Me.ToolStripSeparator8, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Text = "Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Name = "mnuHelpIndex"
        Me.mnuHelpIndex.Text = "Index"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Name = "mnuHelpSearch"
        Me.mnuHelpSearch.Text = "Search"
        '
        '_mnuHelpItem_4
        '
        Me._mnuHelpItem_4.Name = "_mnuHelpItem_4"
        '
        'mnuHelpReadMe
        '
        Me.mnuHelpReadMe.Name = "mnuHelpReadMe"
        Me.mnuHelpReadMe.Text = "Read Me"
        '
        'mnuHelpTechSupport
        '
        Me.mnuHelpTechSupport.Name = "mnuHelpTechSupport"
        Me.mnuHelpTechSupport.Text = "Tech Support"
        '
        'mnuHelpMIROVAN
        '
        Me.mnuHelpMIROVAN.Name = "mnuHelpMIROVAN"
        Me.mnuHelpMIROVAN.Text = "MIROVAN"
        '
        '_mnuHelpItem_8
        '
        Me._mnuHelpItem_8.Name = "_mnuHelpItem_8"
        '
        'mnuHelpHardwareID
        '
        Me.mnuHelpHardwareID.Name = "mnuHelpHardwareID"
        Me.mnuHelpHardwareID.Text = "Hardware ID"
        '
        'mnuHelpLicenseInfo
        '
        Me.mnuHelpLicenseInfo.Name = "mnuHelpLicenseInfo"
        Me.mnuHelpLicenseInfo.Text = "License Info"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Text = "About"
        '
        'btnOpenDataSource
        '
        Me.btnOpenDataSource.Name = "btnOpenDataSource"
        Me.btnOpenDataSource.Text = "Open Data Source"
        Me.btnOpenDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        '_btnProperties
        '
        Me._btnProperties.Name = "_btnProperties"
        Me._btnProperties.Text = "Properties"
        Me._btnProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ConnectionToolStripSeparator
        '
        Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
        '
        'btnCheckSql
        '
        Me.btnCheckSql.Name = "btnCheckSql"
        Me.btnCheckSql.Text = "Check SQL"
        Me.btnCheckSql.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        '_btnViewResults
        '
        Me._btnViewResults.Name = "_btnViewResults"
        Me._btnViewResults.Text = "View Results"
        Me._btnViewResults.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnOpenDataSource, Me.btnCloseDataSource, Me.ConnectionToolStripSeparator, Me.UndoToolStripButton, Me.RedoToolStripButton, Me.UndoRedoToolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.DeleteToolStripButton, Me.CutCopyToolStripSeparator, Me.FieldToolStripMenuButton, Me.SnippetToolStripMenuItem, Me.InsertToolStripSeparator, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.btnCheckSql, Me.btnExecute, Me.btnStopExecute, Me.ClearToolStripButton, Me.ExecuteToolStripSeparator, Me.DataFilterToolStripButton, Me.ClearFilterToolStripButton, Me.FilterDesignerToolStripButton, Me.ToolStripSeparator9, Me._btnViewResults, Me._btnProperties, Me.PropertiesToolStripSeparator, Me.ReloadToolStripButton, Me.RefreshToolStripButton, Me.ToolStripSeparator49, Me.PrintToolStripButton, Me.PrintToolStripSeparator, Me.ExitToolStripButton})
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._toolStrip.ImageList = Me.SmallIcons
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditUndoSeperator, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me._mnuEditItem_5, Me.mnuEditFind, Me.mnuEditReplace, Me.ToolStripSeparator2, Me.InsertSnippetToolStripMenuItem, Me.FieldToolStripMenuItem, Me.OperatorToolStripMenuItem, Me.ExpressionToolStripMenuItem, Me.ConstantToolStripMenuItem, Me.ExpressionToolStripSeparator, Me.GUIDToolStripMenuItem})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "Copy"
        '
        '_mnuEditItem_3
        '
        Me._mnuEditItem_3.Name = "_mnuEditItem_3"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
        Me.mnuEditSelectAll.Text = "Select All"
        '
        '_mnuEditItem_5
        '
        Me._mnuEditItem_5.Name = "_mnuEditItem_5"
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.Text = "Find"
        '
        'SaveXSDToolStripMenuItem
        '
        Me.SaveXSDToolStripMenuItem.Name = "SaveXSDToolStripMenuItem"
        Me.SaveXSDToolStripMenuItem.Text = "Save XSD"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'QueryContextMenuStrip
        '
        Me.QueryContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueryUndoToolStripMenuItem, Me.QueryRedoToolStripMenuItem, Me.ToolStripSeparator5, Me.QueryCutToolStripMenuItem, Me.QueryCopyToolStripMenuItem, Me.QueryPasteToolStripMenuItem, Me.QueryDeleteToolStripMenuItem, Me.PasteItemToolStripMenuItem, Me.PasteSelectedToolStripMenuItem, Me.PasteSelectedToolStripSeparator, Me.QuerySelectToolStripMenuItem, Me.QueryFindToolStripMenuItem, Me.QueryReplaceToolStripMenuItem, Me.ToolStripSeparator6, Me.QuerySnippetContextMenuItem, Me.InsertFieldContextMenuItem, Me.InsertOperatorContextMenuItem, Me.InsertExpressionContextMenuItem, Me.ToolStripSeparator11, Me.QueryExecuteToolStripMenuRun, Me.ToolStripSeparator7, Me.QuerySaveToolStripMenuItem, Me.ToolStripSeparator16, Me.QueryPrintToolStripMenuItem, Me.QueryPreviewToolStripMenuItem, Me.ToolStripSeparator17, Me.ToolStripSeparator18, Me.QueryCancelToolStripMenuItem})
        Me.QueryContextMenuStrip.Name = "QueryContextMenuStrip"
        '
        'QuerySaveToolStripMenuItem
        '
        Me.QuerySaveToolStripMenuItem.Name = "QuerySaveToolStripMenuItem"
        Me.QuerySaveToolStripMenuItem.Text = "Save"
        '
        'QueryCopyToolStripMenuItem
        '
        Me.QueryCopyToolStripMenuItem.Name = "QueryCopyToolStripMenuItem"
        Me.QueryCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'QuerySelectToolStripMenuItem
        '
        Me.QuerySelectToolStripMenuItem.Name = "QuerySelectToolStripMenuItem"
        Me.QuerySelectToolStripMenuItem.Text = "Select"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'QueryPrintToolStripMenuItem
        '
        Me.QueryPrintToolStripMenuItem.Name = "QueryPrintToolStripMenuItem"
        Me.QueryPrintToolStripMenuItem.Text = "Print"
        '
        'QueryPreviewToolStripMenuItem
        '
        Me.QueryPreviewToolStripMenuItem.Name = "QueryPreviewToolStripMenuItem"
        Me.QueryPreviewToolStripMenuItem.Text = "Preview"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'QueryCancelToolStripMenuItem
        '
        Me.QueryCancelToolStripMenuItem.Name = "QueryCancelToolStripMenuItem"
        Me.QueryCancelToolStripMenuItem.Text = "Cancel"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'QueryCutToolStripMenuItem
        '
        Me.QueryCutToolStripMenuItem.Name = "QueryCutToolStripMenuItem"
        Me.QueryCutToolStripMenuItem.Text = "Cut"
        '
        'QueryUndoToolStripMenuItem
        '
        Me.QueryUndoToolStripMenuItem.Name = "QueryUndoToolStripMenuItem"
        Me.QueryUndoToolStripMenuItem.Text = "Undo"
        '
        'QueryRedoToolStripMenuItem
        '
        Me.QueryRedoToolStripMenuItem.Name = "QueryRedoToolStripMenuItem"
        Me.QueryRedoToolStripMenuItem.Text = "Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'PasteItemToolStripMenuItem
        '
        Me.PasteItemToolStripMenuItem.Name = "PasteItemToolStripMenuItem"
        Me.PasteItemToolStripMenuItem.Text = "Paste Item"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'btnExecute
        '
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Text = "Execute"
        Me.btnExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'QueryPasteToolStripMenuItem
        '
        Me.QueryPasteToolStripMenuItem.Name = "QueryPasteToolStripMenuItem"
        Me.QueryPasteToolStripMenuItem.Text = "Paste"
        '
        'PageSetupDialog1
        '
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "Print"
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Setup"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'HelpProvider1
        '
        '
        '_mnuView_1
        '
        Me._mnuView_1.Name = "_mnuView_1"
        Me._mnuView_1.Text = "Tables"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusConnected, Me.FileNameStatusLabel, Me.ToolStripStatusLabel1, Me.ProgressBar1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ShowLineNumbersToolStripMenuItem
        '
        Me.ShowLineNumbersToolStripMenuItem.Name = "ShowLineNumbersToolStripMenuItem"
        Me.ShowLineNumbersToolStripMenuItem.Text = "Show Line Numbers"
        '
        'ConnectToolStripSeparator
        '
        Me.ConnectToolStripSeparator.Name = "ConnectToolStripSeparator"
        '
        'mnuFileOpenDataSource
        '
        Me.mnuFileOpenDataSource.Name = "mnuFileOpenDataSource"
        Me.mnuFileOpenDataSource.Text = "Open Data Source"
        '
        'mnuFileCloseDataSource
        '
        Me.mnuFileCloseDataSource.Name = "mnuFileCloseDataSource"
        Me.mnuFileCloseDataSource.Text = "Close Data Source"
        '
        'btnCloseDataSource
        '
        Me.btnCloseDataSource.Name = "btnCloseDataSource"
        Me.btnCloseDataSource.Text = "Close Data Source"
        Me.btnCloseDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripStatusConnected
        '
        Me.ToolStripStatusConnected.Name = "ToolStripStatusConnected"
        Me.ToolStripStatusConnected.Text = "Not connected"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DataSchemaTableLayoutPanel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(296, 216)
        Me.SplitContainer2.SplitterDistance = 108
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'QueryExecuteToolStripMenuRun
        '
        Me.QueryExecuteToolStripMenuRun.Name = "QueryExecuteToolStripMenuRun"
        Me.QueryExecuteToolStripMenuRun.Text = "Execute"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Name = "mnuEditUndo"
        Me.mnuEditUndo.Text = "Undo"
        '
        'mnuEditRedo
        '
        Me.mnuEditRedo.Name = "mnuEditRedo"
        Me.mnuEditRedo.Text = "Redo"
        '
        'mnuEditUndoSeperator
        '
        Me.mnuEditUndoSeperator.Name = "mnuEditUndoSeperator"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.Text = "Cut"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.Text = "Paste"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.tabQueryView)
        Me.SplitContainer3.Panel2.Controls.Add(Me.tabOutput)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ResultsStatusStrip)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Size = New System.Drawing.Size(696, 540)
        Me.SplitContainer3.SplitterDistance = 260
        '
        'XMLContextMenuStrip
        '
        Me.XMLContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLOpenToolStripMenuItem, Me.XQueryOpenToolStripMenuItem, Me.ToolStripSeparator39, Me.XMLContextMenuSave, Me.XMLContextMenuCopy, Me.ToolStripSeparator12, Me.XMLContextMenuSelectAll, Me.ToolStripSeparator13, Me.XMLContextMenuPrint, Me.XMLContextMenuPrintPreview, Me.ToolStripSeparator14, Me.ToolStripMenuItem7})
        Me.XMLContextMenuStrip.Name = "XMLContextMenuStrip"
        '
        'XMLContextMenuSave
        '
        Me.XMLContextMenuSave.Name = "XMLContextMenuSave"
        Me.XMLContextMenuSave.Text = "Context Menu Save"
        '
        'XMLContextMenuCopy
        '
        Me.XMLContextMenuCopy.Name = "XMLContextMenuCopy"
        Me.XMLContextMenuCopy.Text = "Context Menu Copy"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'XMLContextMenuSelectAll
        '
        Me.XMLContextMenuSelectAll.Name = "XMLContextMenuSelectAll"
        Me.XMLContextMenuSelectAll.Text = "Context Menu Select All"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'XMLContextMenuPrint
        '
        Me.XMLContextMenuPrint.Name = "XMLContextMenuPrint"
        Me.XMLContextMenuPrint.Text = "Context Menu Print"
        '
        'XMLContextMenuPrintPreview
        '
        Me.XMLContextMenuPrintPreview.Name = "XMLContextMenuPrintPreview"
        Me.XMLContextMenuPrintPreview.Text = "Context Menu Print Preview"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Cancel"
        '
        'SmallIcons
        '
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "Save"
        '
        'newToolStripMenuItem
        '
        Me.newToolStripMenuItem.Name = "newToolStripMenuItem"
        Me.newToolStripMenuItem.Text = "New"
        '
        'DataGridContextMenu
        '
        Me.DataGridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataGridContextMenuDataFilter, Me.DataGridContextMenuClearFilter, Me.ToolStripSeparator25, Me.AutoSizeGridToolStripMenuItem, Me.ToolStripSeparator35, Me.DataGridContextMenuSave, Me.DataGridContextMenuCopy, Me.ToolStripSeparator29, Me.DataGridContextMenuSelectAll, Me.ToolStripSeparator30, Me.DataGridContextMenuPrint, Me.DataGridContextMenuPrintPreview, Me.ToolStripSeparator31, Me.ToolStripMenuItem12})
        Me.DataGridContextMenu.Name = "DataGridContextMenu"
        '
        'DataGridContextMenuSave
        '
        Me.DataGridContextMenuSave.Name = "DataGridContextMenuSave"
        Me.DataGridContextMenuSave.Text = "Save"
        '
        'DataGridContextMenuCopy
        '
        Me.DataGridContextMenuCopy.Name = "DataGridContextMenuCopy"
        Me.DataGridContextMenuCopy.Text = "Copy"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        '
        'DataGridContextMenuSelectAll
        '
        Me.DataGridContextMenuSelectAll.Name = "DataGridContextMenuSelectAll"
        Me.DataGridContextMenuSelectAll.Text = "Select All"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        '
        'DataGridContextMenuPrint
        '
        Me.DataGridContextMenuPrint.Name = "DataGridContextMenuPrint"
        Me.DataGridContextMenuPrint.Text = "Print"
        '
        'DataGridContextMenuPrintPreview
        '
        Me.DataGridContextMenuPrintPreview.Name = "DataGridContextMenuPrintPreview"
        Me.DataGridContextMenuPrintPreview.Text = "Print Preview"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "Cancel"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ResultTableLayoutPanel)
        Me.SplitContainer4.Panel2.Controls.Add(Me.DataSetResultsGrid)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Panel2Collapsed = True
        '
        'tabOutput
        '
        Me.tabOutput.Controls.Add(Me.tabDataView)
        Me.tabOutput.Controls.Add(Me.tabMessageLog)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabDataView
        '
        Me.tabDataView.Controls.Add(Me.tabResults)
        Me.tabDataView.Controls.Add(Me.lblDataView)
        Me.tabDataView.Name = "tabDataView"
        Me.tabDataView.Text = "Data View"
        Me.tabDataView.UseVisualStyleBackColor = True
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tabDataResults)
        Me.tabResults.Controls.Add(Me.tabXMLResults)
        Me.tabResults.Controls.Add(Me.tabJSonResults)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabDataResults
        '
        Me.tabDataResults.Controls.Add(Me.SplitContainer4)
        Me.tabDataResults.Name = "tabDataResults"
        Me.tabDataResults.Text = "Data Results"
        Me.tabDataResults.UseVisualStyleBackColor = True
        '
        'DataSetResultsGrid
        '
        Me.DataSetResultsGrid.Name = "DataSetResultsGrid"
        Me.DataSetResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabXMLResults
        '
        Me.tabXMLResults.Controls.Add(Me.XMLResultsTableLayoutPanel)
        Me.tabXMLResults.Name = "tabXMLResults"
        Me.tabXMLResults.Text = "XML Results"
        Me.tabXMLResults.UseVisualStyleBackColor = True
        '
        'XMLResultsTableLayoutPanel
        '
        Me.XMLResultsTableLayoutPanel.Controls.Add(Me.XmlDataResults)
        Me.XMLResultsTableLayoutPanel.Name = "XMLResultsTableLayoutPanel"
        Me.XMLResultsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XMLResultsTableLayoutPanel.ColumnCount = 1
        Me.XMLResultsTableLayoutPanel.RowCount = 1
        '
        'XmlDataResults
        '
        Me.XmlDataResults.Name = "XmlDataResults"
        Me.XmlDataResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataResults.ContextMenuStrip = Me.XMLContextMenuStrip
        '
        'tabMessageLog
        '
        Me.tabMessageLog.Controls.Add(Me.txtMessageLog)
        Me.tabMessageLog.Name = "tabMessageLog"
        Me.tabMessageLog.Text = "Message Log"
        Me.tabMessageLog.UseVisualStyleBackColor = True
        '
        'ResultsStatusStrip
        '
        Me.ResultsStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatus, Me.ResultsStripRowCount})
        Me.ResultsStatusStrip.Name = "ResultsStatusStrip"
        Me.ResultsStatusStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ToolStripStatus
        '
        Me.ToolStripStatus.Name = "ToolStripStatus"
        Me.ToolStripStatus.Text = "Ready"
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.TextSaveToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator15, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator19, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator20, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        '
        'TextSaveToolStripMenuItem
        '
        Me.TextSaveToolStripMenuItem.Name = "TextSaveToolStripMenuItem"
        Me.TextSaveToolStripMenuItem.Text = "Save"
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Text = "Select"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'TextPrintToolStripMenuItem
        '
        Me.TextPrintToolStripMenuItem.Name = "TextPrintToolStripMenuItem"
        Me.TextPrintToolStripMenuItem.Text = "Print"
        '
        'TextPreviewToolStripMenuItem
        '
        Me.TextPreviewToolStripMenuItem.Name = "TextPreviewToolStripMenuItem"
        Me.TextPreviewToolStripMenuItem.Text = "Preview"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'ResultsStripRowCount
        '
        Me.ResultsStripRowCount.Name = "ResultsStripRowCount"
        Me.ResultsStripRowCount.Text = "Rows: 0"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = ""
        '
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
        '
        'btnStopExecute
        '
        Me.btnStopExecute.Name = "btnStopExecute"
        Me.btnStopExecute.Text = "Stop"
        Me.btnStopExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ExecuteToolStripSeparator
        '
        Me.ExecuteToolStripSeparator.Name = "ExecuteToolStripSeparator"
        '
        'WaitDial1
        '
        Me.WaitDial1.Name = "WaitDial1"
        Me.WaitDial1.Dock = System.Windows.Forms.DockStyle.Left
        Me.WaitDial1.Width = 26
        Me.WaitDial1.Visible = False
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataToolStripMenuExecute, Me.DataToolStripMenuStop, Me.ToolStripSeparator27, Me.ClearResultToolStripMenuItem, Me.ToolStripSeparator4, Me.mnuDataFilterDesigner, Me.mnuDataFilters, Me.mnuDataClearFilters, Me.ToolStripSeparator24, Me.mnuDataSchemaDiagram, Me.SaveXSDToolStripMenuItem, Me.ToolStripSeparator46, Me.mnuDataExport, Me.ToolStripSeparator23, Me.mnuDataSend})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Text = "Data"
        '
        'DataToolStripMenuExecute
        '
        Me.DataToolStripMenuExecute.Name = "DataToolStripMenuExecute"
        Me.DataToolStripMenuExecute.Text = "Data Tool Strip Menu Execute"
        '
        'DataToolStripMenuStop
        '
        Me.DataToolStripMenuStop.Name = "DataToolStripMenuStop"
        Me.DataToolStripMenuStop.Text = "Data Tool Strip Menu Stop"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'mnuDataSend
        '
        Me.mnuDataSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataSendQuery, Me.mnuDataSendResults})
        Me.mnuDataSend.Name = "mnuDataSend"
        Me.mnuDataSend.Text = "Send"
        '
        'mnuDataSendQuery
        '
        Me.mnuDataSendQuery.Name = "mnuDataSendQuery"
        Me.mnuDataSendQuery.Text = "Query"
        '
        'mnuDataSendResults
        '
        Me.mnuDataSendResults.Name = "mnuDataSendResults"
        Me.mnuDataSendResults.Text = "Results"
        '
        'ResultTableLayoutPanel
        '
        Me.ResultTableLayoutPanel.Controls.Add(Me.DataTableResultsGrid)
        Me.ResultTableLayoutPanel.Name = "ResultTableLayoutPanel"
        Me.ResultTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultTableLayoutPanel.ColumnCount = 1
        Me.ResultTableLayoutPanel.RowCount = 1
        '
        'lblHR
        '
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHR.AutoSize = True
        Me.lblHR.AutoSize = False
        Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHR.Text = ""
        '
        'DataTableResultsGrid
        '
        Me.DataTableResultsGrid.Name = "DataTableResultsGrid"
        Me.DataTableResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTableResultsGrid.ContextMenuStrip = Me.DataGridContextMenu
        Me.DataTableResultsGrid.DataSource = Me.bindingSource
        '
        'bindingSource
        '
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.SchemaTreeTableLayoutPanel)
        Me.SplitContainer6.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer6.Size = New System.Drawing.Size(296, 500)
        Me.SplitContainer6.SplitterDistance = 280
        '
        'DataSchemaTableLayoutPanel
        '
        Me.DataSchemaTableLayoutPanel.Controls.Add(Me.lblDataSource)
        Me.DataSchemaTableLayoutPanel.Controls.Add(Me.DataSchemaPropertyGrid)
        Me.DataSchemaTableLayoutPanel.Name = "DataSchemaTableLayoutPanel"
        Me.DataSchemaTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSchemaTableLayoutPanel.ColumnCount = 1
        Me.DataSchemaTableLayoutPanel.RowCount = 2
        Me.DataSchemaTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.DataSchemaTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'lblDataSource
        '
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataSource.Text = "Data Source"
        Me.lblDataSource.AutoSize = True
        '
        'DataSchemaPropertyGrid
        '
        Me.DataSchemaPropertyGrid.Name = "DataSchemaPropertyGrid"
        Me.DataSchemaPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.lblDataTableProperties)
        Me.TableLayoutPanel1.Controls.Add(Me.DataTablePropertyGrid)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'lblDataTableProperties
        '
        Me.lblDataTableProperties.Name = "lblDataTableProperties"
        Me.lblDataTableProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataTableProperties.Text = "Data Table"
        Me.lblDataTableProperties.AutoSize = True
        '
        'DataTablePropertyGrid
        '
        Me.DataTablePropertyGrid.Name = "DataTablePropertyGrid"
        Me.DataTablePropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'SchemaTreeTableLayoutPanel
        '
        Me.SchemaTreeTableLayoutPanel.Controls.Add(Me.trvSchema)
        Me.SchemaTreeTableLayoutPanel.Controls.Add(Me.OpenXMLTableLayoutPanel)
        Me.SchemaTreeTableLayoutPanel.Name = "SchemaTreeTableLayoutPanel"
        Me.SchemaTreeTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchemaTreeTableLayoutPanel.ColumnCount = 1
        Me.SchemaTreeTableLayoutPanel.RowCount = 2
        Me.SchemaTreeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SchemaTreeTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        '
        'OpenXMLTableLayoutPanel
        '
        Me.OpenXMLTableLayoutPanel.Controls.Add(Me.btnXQuery)
        Me.OpenXMLTableLayoutPanel.Controls.Add(Me.btnOpenXML)
        Me.OpenXMLTableLayoutPanel.Name = "OpenXMLTableLayoutPanel"
        Me.OpenXMLTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenXMLTableLayoutPanel.ColumnCount = 2
        Me.OpenXMLTableLayoutPanel.RowCount = 1
        Me.OpenXMLTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.OpenXMLTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        '
        'btnXQuery
        '
        Me.btnXQuery.Name = "btnXQuery"
        Me.btnXQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnXQuery.Text = "XQuery"
        '
        'btnOpenXML
        '
        Me.btnOpenXML.Name = "btnOpenXML"
        Me.btnOpenXML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOpenXML.Text = "Open XML"
        '
        'BackgroundWorker1
        '
        '
        'mnuFileRecentSeperator
        '
        Me.mnuFileRecentSeperator.Name = "mnuFileRecentSeperator"
        '
        'mnuFileRecent
        '
        Me.mnuFileRecent.Name = "mnuFileRecent"
        Me.mnuFileRecent.Text = "Recent"
        '
        'ReloadToolStripButton
        '
        Me.ReloadToolStripButton.Name = "ReloadToolStripButton"
        Me.ReloadToolStripButton.Text = "Reload"
        Me.ReloadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuViewReload
        '
        Me.mnuViewReload.Name = "mnuViewReload"
        Me.mnuViewReload.Text = "View Reload"
        '
        'tabQueryView
        '
        Me.tabQueryView.Controls.Add(Me.tabCommand)
        Me.tabQueryView.Controls.Add(Me.tabSchema)
        Me.tabQueryView.Name = "tabQueryView"
        Me.tabQueryView.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabCommand
        '
        Me.tabCommand.Controls.Add(Me.txtCommandText)
        Me.tabCommand.Name = "tabCommand"
        Me.tabCommand.Text = "Command"
        Me.tabCommand.UseVisualStyleBackColor = True
        '
        'txtCommandText
        '
        Me.txtCommandText.Name = "txtCommandText"
        Me.txtCommandText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommandText.ContextMenuStrip = Me.QueryContextMenuStrip
        '
        'DataQuery_ProjectEditor
        '
        Me.DataQuery_ProjectEditor.Name = "DataQuery_ProjectEditor"
        Me.DataQuery_ProjectEditor.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DataQuery_SchemaEditor
        '
        Me.DataQuery_SchemaEditor.Name = "DataQuery_SchemaEditor"
        Me.DataQuery_SchemaEditor.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DataQuery_DataViewer
        '
        Me.DataQuery_DataViewer.Name = "DataQuery_DataViewer"
        Me.DataQuery_DataViewer.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DataQuery_BuilderEditor
        '
        Me.DataQuery_BuilderEditor.Name = "DataQuery_BuilderEditor"
        Me.DataQuery_BuilderEditor.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'RowTitleFolderNameLabel
        '
        Me.RowTitleFolderNameLabel.Name = "RowTitleFolderNameLabel"
        Me.RowTitleFolderNameLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.RowTitleFolderNameLabel.AutoSize = True
        Me.RowTitleFolderNameLabel.AutoSize = False
        Me.RowTitleFolderNameLabel.Width = 120
        Me.RowTitleFolderNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RowTitleFolderNameLabel.Text = ""
        '
        'FileNameTextBox
        '
        Me.FileNameTextBox.Name = "FileNameTextBox"
        Me.FileNameTextBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.FileNameTextBox.Width = 200
        Me.FileNameTextBox.ReadOnly = True
        '
        'DataSourceNameTextBox
        '
        Me.DataSourceNameTextBox.Name = "DataSourceNameTextBox"
        Me.DataSourceNameTextBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataSourceNameTextBox.Width = 160
        Me.DataSourceNameTextBox.ReadOnly = True
        '
        'tabSchema
        '
        Me.tabSchema.Controls.Add(Me.XmlDataSchema)
        Me.tabSchema.Controls.Add(Me.DataQuery_ProjectEditor)
        Me.tabSchema.Controls.Add(Me.DataQuery_SchemaEditor)
        Me.tabSchema.Controls.Add(Me.DataQuery_BuilderEditor)
        Me.tabSchema.Controls.Add(Me.DataQuery_DataViewer)
        Me.tabSchema.Name = "tabSchema"
        Me.tabSchema.Text = "Schema"
        Me.tabSchema.UseVisualStyleBackColor = True
        '
        'XmlDataSchema
        '
        Me.XmlDataSchema.Name = "XmlDataSchema"
        Me.XmlDataSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataSchema.ContextMenuStrip = Me.SchemaContextMenuStrip
        '
        'SchemaContextMenuStrip
        '
        Me.SchemaContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLViewOpenToolStripMenuItem, Me.RefreshSchemaToolStripMenuItem, Me.ToolStripSeparator33, Me.SaveSchemaToolStripMenuItem, Me.CopySchemaToolStripMenuItem, Me.ToolStripSeparator26, Me.SelectAllSchemaToolStripMenuItem, Me.ToolStripSeparator28, Me.PrintSchemaToolStripMenuItem, Me.PreviewSchemaToolStripMenuItem, Me.ToolStripSeparator32, Me.ToolStripMenuItem8})
        Me.SchemaContextMenuStrip.Name = "SchemaContextMenuStrip"
        '
        'SaveSchemaToolStripMenuItem
        '
        Me.SaveSchemaToolStripMenuItem.Name = "SaveSchemaToolStripMenuItem"
        Me.SaveSchemaToolStripMenuItem.Text = "Save Schema"
        '
        'CopySchemaToolStripMenuItem
        '
        Me.CopySchemaToolStripMenuItem.Name = "CopySchemaToolStripMenuItem"
        Me.CopySchemaToolStripMenuItem.Text = "Copy Schema"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'SelectAllSchemaToolStripMenuItem
        '
        Me.SelectAllSchemaToolStripMenuItem.Name = "SelectAllSchemaToolStripMenuItem"
        Me.SelectAllSchemaToolStripMenuItem.Text = "Select All Schema"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'PrintSchemaToolStripMenuItem
        '
        Me.PrintSchemaToolStripMenuItem.Name = "PrintSchemaToolStripMenuItem"
        Me.PrintSchemaToolStripMenuItem.Text = "Print Schema"
        '
        'PreviewSchemaToolStripMenuItem
        '
        Me.PreviewSchemaToolStripMenuItem.Name = "PreviewSchemaToolStripMenuItem"
        Me.PreviewSchemaToolStripMenuItem.Text = "Preview Schema"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Cancel"
        '
        'RefreshSchemaToolStripMenuItem
        '
        Me.RefreshSchemaToolStripMenuItem.Name = "RefreshSchemaToolStripMenuItem"
        Me.RefreshSchemaToolStripMenuItem.Text = "Refresh Schema"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'RefreshTreeContextMenu
        '
        Me.RefreshTreeContextMenu.Name = "RefreshTreeContextMenu"
        Me.RefreshTreeContextMenu.Text = "Refresh Tree"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        '
        'AutoSizeGridToolStripMenuItem
        '
        Me.AutoSizeGridToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoSizeColumnHeaderToolStripMenuItem, Me.AutoSizeCellWidthToolStripMenuItem})
        Me.AutoSizeGridToolStripMenuItem.Name = "AutoSizeGridToolStripMenuItem"
        Me.AutoSizeGridToolStripMenuItem.Text = "Auto Size Grid"
        '
        'AutoSizeColumnHeaderToolStripMenuItem
        '
        Me.AutoSizeColumnHeaderToolStripMenuItem.Name = "AutoSizeColumnHeaderToolStripMenuItem"
        Me.AutoSizeColumnHeaderToolStripMenuItem.Text = "Auto Size Column Header"
        '
        'AutoSizeCellWidthToolStripMenuItem
        '
        Me.AutoSizeCellWidthToolStripMenuItem.Name = "AutoSizeCellWidthToolStripMenuItem"
        Me.AutoSizeCellWidthToolStripMenuItem.Text = "Auto Size Cell Width"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'UndoToolStripButton
        '
        Me.UndoToolStripButton.Name = "UndoToolStripButton"
        Me.UndoToolStripButton.Text = "Undo"
        '
        'RedoToolStripButton
        '
        Me.RedoToolStripButton.Name = "RedoToolStripButton"
        Me.RedoToolStripButton.Text = "Redo"
        '
        'UndoRedoToolStripSeparator
        '
        Me.UndoRedoToolStripSeparator.Name = "UndoRedoToolStripSeparator"
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Text = "Cut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Text = "Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Text = "Paste"
        '
        'CutCopyToolStripSeparator
        '
        Me.CutCopyToolStripSeparator.Name = "CutCopyToolStripSeparator"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find"
        '
        'FindToolStripSeparator
        '
        Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
        '
        'QueryFindToolStripMenuItem
        '
        Me.QueryFindToolStripMenuItem.Name = "QueryFindToolStripMenuItem"
        Me.QueryFindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        '
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemXQueryDesigner, Me.ToolsItemProjectEditorDesigner, Me.ToolStripSeparator47, Me.ToolsItemDataNamespace, Me.ToolStripSeparator48, Me.ToolsItemSettingsAndOptions})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Text = "Tools"
        '
        'ToolsItemSettingsAndOptions
        '
        Me.ToolsItemSettingsAndOptions.Name = "ToolsItemSettingsAndOptions"
        Me.ToolsItemSettingsAndOptions.Text = "Settings And Options"
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Text = "Clear"
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ClearResultToolStripMenuItem
        '
        Me.ClearResultToolStripMenuItem.Name = "ClearResultToolStripMenuItem"
        Me.ClearResultToolStripMenuItem.Text = "Clear Result"
        '
        'txtMessageLog
        '
        Me.txtMessageLog.Name = "txtMessageLog"
        Me.txtMessageLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessageLog.ContextMenuStrip = Me.TextContextMenuStrip
        '
        'XQueryOpenToolStripMenuItem
        '
        Me.XQueryOpenToolStripMenuItem.Name = "XQueryOpenToolStripMenuItem"
        Me.XQueryOpenToolStripMenuItem.Text = "XQuery Open"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        '
        'XMLOpenToolStripMenuItem
        '
        Me.XMLOpenToolStripMenuItem.Name = "XMLOpenToolStripMenuItem"
        Me.XMLOpenToolStripMenuItem.Text = "Open"
        '
        'XMLViewOpenToolStripMenuItem
        '
        Me.XMLViewOpenToolStripMenuItem.Name = "XMLViewOpenToolStripMenuItem"
        Me.XMLViewOpenToolStripMenuItem.Text = "XML View Open"
        '
        'ToolsItemXQueryDesigner
        '
        Me.ToolsItemXQueryDesigner.Name = "ToolsItemXQueryDesigner"
        Me.ToolsItemXQueryDesigner.Text = "XQuery Designer"
        '
        'PasteSelectedToolStripMenuItem
        '
        Me.PasteSelectedToolStripMenuItem.Name = "PasteSelectedToolStripMenuItem"
        Me.PasteSelectedToolStripMenuItem.Text = "Paste Selected"
        '
        'PasteSelectedToolStripSeparator
        '
        Me.PasteSelectedToolStripSeparator.Name = "PasteSelectedToolStripSeparator"
        '
        'SELECTToolStripMenuItem
        '
        Me.SELECTToolStripMenuItem.Name = "SELECTToolStripMenuItem"
        Me.SELECTToolStripMenuItem.Text = "SELECT"
        '
        'INSERTToolStripMenuItem
        '
        Me.INSERTToolStripMenuItem.Name = "INSERTToolStripMenuItem"
        Me.INSERTToolStripMenuItem.Text = "INSERT"
        '
        'UPDATEToolStripMenuItem
        '
        Me.UPDATEToolStripMenuItem.Name = "UPDATEToolStripMenuItem"
        Me.UPDATEToolStripMenuItem.Text = "UPDATE"
        '
        'DELETEToolStripMenuItem
        '
        Me.DELETEToolStripMenuItem.Name = "DELETEToolStripMenuItem"
        Me.DELETEToolStripMenuItem.Text = "DELETE"
        '
        'CopyXPathXMLTreeViewContextMenu
        '
        Me.CopyXPathXMLTreeViewContextMenu.Name = "CopyXPathXMLTreeViewContextMenu"
        Me.CopyXPathXMLTreeViewContextMenu.Text = "Copy XPath XML"
        '
        'CopySelectedToolStripMenuItem
        '
        Me.CopySelectedToolStripMenuItem.Name = "CopySelectedToolStripMenuItem"
        Me.CopySelectedToolStripMenuItem.Text = "Copy Selected"
        '
        'tabJSonResults
        '
        Me.tabJSonResults.Controls.Add(Me.JSonResultsTableLayoutPanel)
        Me.tabJSonResults.Name = "tabJSonResults"
        Me.tabJSonResults.Text = "JSon Results"
        Me.tabJSonResults.UseVisualStyleBackColor = True
        '
        'JSonResultsTableLayoutPanel
        '
        Me.JSonResultsTableLayoutPanel.Controls.Add(Me.JSonDataResults)
        Me.JSonResultsTableLayoutPanel.Controls.Add(Me.btnOpenJson)
        Me.JSonResultsTableLayoutPanel.Name = "JSonResultsTableLayoutPanel"
        Me.JSonResultsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JSonResultsTableLayoutPanel.ColumnCount = 1
        Me.JSonResultsTableLayoutPanel.RowCount = 2
        Me.JSonResultsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.JSonResultsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        '
        'btnOpenJson
        '
        Me.btnOpenJson.Name = "btnOpenJson"
        Me.btnOpenJson.Text = "Open"
        '
        'JSonDataResults
        '
        Me.JSonDataResults.Name = "JSonDataResults"
        Me.JSonDataResults.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TextOpenToolStripMenuItem
        '
        Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
        Me.TextOpenToolStripMenuItem.Text = "Open"
        '
        'tabSchemaView
        '
        Me.tabSchemaView.Controls.Add(Me.tabTables)
        Me.tabSchemaView.Controls.Add(Me.tabXML)
        Me.tabSchemaView.Controls.Add(Me.tabDiagram)
        Me.tabSchemaView.Name = "tabSchemaView"
        Me.tabSchemaView.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabTables
        '
        Me.tabTables.Controls.Add(Me.SplitContainer6)
        Me.tabTables.Name = "tabTables"
        Me.tabTables.Text = "Tables"
        Me.tabTables.UseVisualStyleBackColor = True
        '
        'trvSchema
        '
        Me.trvSchema.Name = "trvSchema"
        Me.trvSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSchema.ContextMenuStrip = Me._mnuTree
        Me.trvSchema.ImageList = Me._imgList
        '
        'tabXML
        '
        Me.tabXML.Controls.Add(Me.XmlDataTree)
        Me.tabXML.Controls.Add(Me.pnlXPath)
        Me.tabXML.Name = "tabXML"
        Me.tabXML.Text = "XML"
        Me.tabXML.UseVisualStyleBackColor = True
        '
        'XmlDataTree
        '
        Me.XmlDataTree.Name = "XmlDataTree"
        Me.XmlDataTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataTree.ContextMenuStrip = Me.XMLTreeViewContextMenuStrip
        Me.XmlDataTree.ImageList = Me.imgTreeList
        '
        'imgTreeList
        '
        '
        'XMLTreeViewContextMenuStrip
        '
        Me.XMLTreeViewContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyXPathXMLTreeViewContextMenu, Me.XPathToolStripMenuItem, Me.XPathToolStripMenuItem1, Me.CopySelectedToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator40, Me.InsertXPathXMLTreeViewContextMenu, Me.InsertSelectedToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripSeparator51, Me.FindXMLTreeViewContextMenu, Me.ToolStripSeparator43, Me.RefreshXMLTreeViewContextMenu, Me.ToolStripSeparator41, Me.PropertiesXMLTreeViewContextMenu, Me.ToolStripSeparator42, Me.ToolStripMenuItem5})
        Me.XMLTreeViewContextMenuStrip.Name = "XMLTreeViewContextMenuStrip"
        '
        'InsertXPathXMLTreeViewContextMenu
        '
        Me.InsertXPathXMLTreeViewContextMenu.Name = "InsertXPathXMLTreeViewContextMenu"
        Me.InsertXPathXMLTreeViewContextMenu.Text = "Insert XPath XML"
        '
        'XPathToolStripMenuItem
        '
        Me.XPathToolStripMenuItem.Name = "XPathToolStripMenuItem"
        Me.XPathToolStripMenuItem.Text = "Copy XPath Query"
        '
        'InsertSelectedToolStripMenuItem
        '
        Me.InsertSelectedToolStripMenuItem.Name = "InsertSelectedToolStripMenuItem"
        Me.InsertSelectedToolStripMenuItem.Text = "Insert Selected"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Copy Node XML"
        '
        'XPathToolStripMenuItem1
        '
        Me.XPathToolStripMenuItem1.Name = "XPathToolStripMenuItem1"
        Me.XPathToolStripMenuItem1.Text = "Copy XPath Value"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Copy Node Text"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        '
        'RefreshXMLTreeViewContextMenu
        '
        Me.RefreshXMLTreeViewContextMenu.Name = "RefreshXMLTreeViewContextMenu"
        Me.RefreshXMLTreeViewContextMenu.Text = "Refresh XML"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'PropertiesXMLTreeViewContextMenu
        '
        Me.PropertiesXMLTreeViewContextMenu.Name = "PropertiesXMLTreeViewContextMenu"
        Me.PropertiesXMLTreeViewContextMenu.Text = "Properties XML"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Cancel"
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Text = "File Name"
        '
        'SnippetToolStripMenuItem
        '
        Me.SnippetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SELECTToolStripMenuItem, Me.INSERTToolStripMenuItem, Me.UPDATEToolStripMenuItem, Me.DELETEToolStripMenuItem})
        Me.SnippetToolStripMenuItem.Name = "SnippetToolStripMenuItem"
        Me.SnippetToolStripMenuItem.Text = "Snippet"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Insert Node XML"
        '
        'InsertSnippetToolStripMenuItem
        '
        Me.InsertSnippetToolStripMenuItem.Name = "InsertSnippetToolStripMenuItem"
        Me.InsertSnippetToolStripMenuItem.Text = "Insert Snippet"
        '
        'QuerySnippetContextMenuItem
        '
        Me.QuerySnippetContextMenuItem.Name = "QuerySnippetContextMenuItem"
        Me.QuerySnippetContextMenuItem.Text = "Snippet"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "Close"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Text = "Delete"
        '
        'QueryDeleteToolStripMenuItem
        '
        Me.QueryDeleteToolStripMenuItem.Name = "QueryDeleteToolStripMenuItem"
        Me.QueryDeleteToolStripMenuItem.Text = "Delete"
        '
        'mnuEditReplace
        '
        Me.mnuEditReplace.Name = "mnuEditReplace"
        Me.mnuEditReplace.Text = "Replace"
        '
        'QueryReplaceToolStripMenuItem
        '
        Me.QueryReplaceToolStripMenuItem.Name = "QueryReplaceToolStripMenuItem"
        Me.QueryReplaceToolStripMenuItem.Text = "Replace"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'DataFilterToolStripButton
        '
        Me.DataFilterToolStripButton.Name = "DataFilterToolStripButton"
        Me.DataFilterToolStripButton.Text = "Filter"
        Me.DataFilterToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ClearFilterToolStripButton
        '
        Me.ClearFilterToolStripButton.Name = "ClearFilterToolStripButton"
        Me.ClearFilterToolStripButton.Text = "Clear Filter"
        Me.ClearFilterToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'mnuDataFilters
        '
        Me.mnuDataFilters.Name = "mnuDataFilters"
        Me.mnuDataFilters.Text = "Filters"
        '
        'mnuDataClearFilters
        '
        Me.mnuDataClearFilters.Name = "mnuDataClearFilters"
        Me.mnuDataClearFilters.Text = "Clear Filters"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'DataGridContextMenuDataFilter
        '
        Me.DataGridContextMenuDataFilter.Name = "DataGridContextMenuDataFilter"
        Me.DataGridContextMenuDataFilter.Text = "Data Filter"
        '
        'DataGridContextMenuClearFilter
        '
        Me.DataGridContextMenuClearFilter.Name = "DataGridContextMenuClearFilter"
        Me.DataGridContextMenuClearFilter.Text = "Clear Filter"
        '
        'tabDiagram
        '
        Me.tabDiagram.Controls.Add(Me.tlpDiagram)
        Me.tabDiagram.Name = "tabDiagram"
        Me.tabDiagram.Text = "Diagram"
        Me.tabDiagram.UseVisualStyleBackColor = True
        '
        'tlpDiagram
        '
        Me.tlpDiagram.Controls.Add(Me.XsdDiagramCtl)
        Me.tlpDiagram.Name = "tlpDiagram"
        Me.tlpDiagram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDiagram.ColumnCount = 1
        Me.tlpDiagram.RowCount = 1
        '
        'XsdDiagramCtl
        '
        Me.XsdDiagramCtl.Name = "XsdDiagramCtl"
        Me.XsdDiagramCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XsdDiagramCtl.ContextMenuStrip = Me.DiagramContextMenuStrip
        '
        'pnlXPath
        '
        Me.pnlXPath.Controls.Add(Me.txtXPath)
        Me.pnlXPath.Controls.Add(Me.lblXPath)
        Me.pnlXPath.Controls.Add(Me.btnCopyXPath)
        Me.pnlXPath.Name = "pnlXPath"
        Me.pnlXPath.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlXPath.Height = 30
        Me.pnlXPath.Padding = New System.Windows.Forms.Padding(3)
        '
        'btnCopyXPath
        '
        Me.btnCopyXPath.Name = "btnCopyXPath"
        Me.btnCopyXPath.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCopyXPath.Text = "Copy"
        '
        'txtXPath
        '
        Me.txtXPath.Name = "txtXPath"
        Me.txtXPath.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'lblXPath
        '
        Me.lblXPath.Name = "lblXPath"
        Me.lblXPath.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblXPath.Text = "XPath:"
        Me.lblXPath.AutoSize = True
        Me.lblXPath.AutoSize = False
        Me.lblXPath.Width = 45
        Me.lblXPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DiagramContextMenuStrip
        '
        Me.DiagramContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagramOpenXSDToolStripMenuItem, Me.ToolStripSeparator21, Me.DiagramExpandToolStripMenuItem, Me.expandOneLevelToolStripMenuItem, Me.DiagramZoomInStripMenuItem, Me.DiagramZoomOutStripMenuItem, Me.ToolStripSeparator36, Me.CopyXPathToolStripMenuItem, Me.saveDiagramToolStripMenuItem, Me.ToolStripSeparator22, Me.DiagramPrintToolStripMenuItem, Me.DiagramPrintPreviewToolStripMenuItem, Me.ToolStripSeparator37, Me.DiagramFindToolStripMenuItem, Me.DiagramRefreshToolStripMenuItem, Me.ToolStripSeparator44, Me.DiagramCancelToolStripMenuItem})
        Me.DiagramContextMenuStrip.Name = "DiagramContextMenuStrip"
        '
        'DiagramExpandToolStripMenuItem
        '
        Me.DiagramExpandToolStripMenuItem.Name = "DiagramExpandToolStripMenuItem"
        Me.DiagramExpandToolStripMenuItem.Text = "Expand"
        '
        'expandOneLevelToolStripMenuItem
        '
        Me.expandOneLevelToolStripMenuItem.Name = "expandOneLevelToolStripMenuItem"
        Me.expandOneLevelToolStripMenuItem.Text = "Expand One Level"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'CopyXPathToolStripMenuItem
        '
        Me.CopyXPathToolStripMenuItem.Name = "CopyXPathToolStripMenuItem"
        Me.CopyXPathToolStripMenuItem.Text = "Copy XPath"
        '
        'DiagramOpenXSDToolStripMenuItem
        '
        Me.DiagramOpenXSDToolStripMenuItem.Name = "DiagramOpenXSDToolStripMenuItem"
        Me.DiagramOpenXSDToolStripMenuItem.Text = "Open XSD"
        '
        'saveDiagramToolStripMenuItem
        '
        Me.saveDiagramToolStripMenuItem.Name = "saveDiagramToolStripMenuItem"
        Me.saveDiagramToolStripMenuItem.Text = "Save Diagram"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'DiagramPrintToolStripMenuItem
        '
        Me.DiagramPrintToolStripMenuItem.Name = "DiagramPrintToolStripMenuItem"
        Me.DiagramPrintToolStripMenuItem.Text = "Print"
        '
        'DiagramPrintPreviewToolStripMenuItem
        '
        Me.DiagramPrintPreviewToolStripMenuItem.Name = "DiagramPrintPreviewToolStripMenuItem"
        Me.DiagramPrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'DiagramFindToolStripMenuItem
        '
        Me.DiagramFindToolStripMenuItem.Name = "DiagramFindToolStripMenuItem"
        Me.DiagramFindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'DiagramRefreshToolStripMenuItem
        '
        Me.DiagramRefreshToolStripMenuItem.Name = "DiagramRefreshToolStripMenuItem"
        Me.DiagramRefreshToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        '
        'DiagramCancelToolStripMenuItem
        '
        Me.DiagramCancelToolStripMenuItem.Name = "DiagramCancelToolStripMenuItem"
        Me.DiagramCancelToolStripMenuItem.Text = "Cancel"
        '
        'ShowDataToolStripMenuItem
        '
        Me.ShowDataToolStripMenuItem.Name = "ShowDataToolStripMenuItem"
        Me.ShowDataToolStripMenuItem.Text = "Show Data"
        '
        'ShowDataXMLToolStripMenuItem
        '
        Me.ShowDataXMLToolStripMenuItem.Name = "ShowDataXMLToolStripMenuItem"
        Me.ShowDataXMLToolStripMenuItem.Text = "Show Data XML"
        '
        'mnuViewDataXSD
        '
        Me.mnuViewDataXSD.Name = "mnuViewDataXSD"
        Me.mnuViewDataXSD.Text = "View Data XSD"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        '
        'mnuDataSchemaDiagram
        '
        Me.mnuDataSchemaDiagram.Name = "mnuDataSchemaDiagram"
        Me.mnuDataSchemaDiagram.Text = "Schema Diagram"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        '
        'ToolsItemDataNamespace
        '
        Me.ToolsItemDataNamespace.Name = "ToolsItemDataNamespace"
        Me.ToolsItemDataNamespace.Text = "Data Namespace"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        '
        'DataTreeContextMenuOpen
        '
        Me.DataTreeContextMenuOpen.Name = "DataTreeContextMenuOpen"
        Me.DataTreeContextMenuOpen.Text = "Data Tree Context Menu Open"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        '
        'mnuDataExport
        '
        Me.mnuDataExport.Name = "mnuDataExport"
        Me.mnuDataExport.Text = "Export"
        '
        'mnuFileExportResults
        '
        Me.mnuFileExportResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExportXML, Me.mnuFileExportCSV, Me.mnuFileExportJSon, Me.mnuFileExportXLSX})
        Me.mnuFileExportResults.Name = "mnuFileExportResults"
        Me.mnuFileExportResults.Text = "Export Results"
        '
        'mnuFileExportXML
        '
        Me.mnuFileExportXML.Name = "mnuFileExportXML"
        Me.mnuFileExportXML.Text = "File Export XML"
        '
        'mnuFileExportCSV
        '
        Me.mnuFileExportCSV.Name = "mnuFileExportCSV"
        Me.mnuFileExportCSV.Text = "File Export CSV"
        '
        'mnuFileExportJSon
        '
        Me.mnuFileExportJSon.Name = "mnuFileExportJSon"
        Me.mnuFileExportJSon.Text = "File Export JSon"
        '
        'mnuFileExportXLSX
        '
        Me.mnuFileExportXLSX.Name = "mnuFileExportXLSX"
        Me.mnuFileExportXLSX.Text = "File Export XLSX"
        '
        'mnuFileExportGrid
        '
        Me.mnuFileExportGrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExportGridXML, Me.mnuFileExportGridCSV, Me.mnuFileExportGridJson, Me.mnuFileExportGridXLSX})
        Me.mnuFileExportGrid.Name = "mnuFileExportGrid"
        Me.mnuFileExportGrid.Text = "Export Grid"
        '
        'mnuFileExportGridXML
        '
        Me.mnuFileExportGridXML.Name = "mnuFileExportGridXML"
        Me.mnuFileExportGridXML.Text = "XML"
        '
        'mnuFileExportGridCSV
        '
        Me.mnuFileExportGridCSV.Name = "mnuFileExportGridCSV"
        Me.mnuFileExportGridCSV.Text = "CSV"
        '
        'mnuFileExportGridJson
        '
        Me.mnuFileExportGridJson.Name = "mnuFileExportGridJson"
        Me.mnuFileExportGridJson.Text = "Json"
        '
        'mnuFileExportGridXLSX
        '
        Me.mnuFileExportGridXLSX.Name = "mnuFileExportGridXLSX"
        Me.mnuFileExportGridXLSX.Text = "XLSX"
        '
        'DiagramZoomInStripMenuItem
        '
        Me.DiagramZoomInStripMenuItem.Name = "DiagramZoomInStripMenuItem"
        Me.DiagramZoomInStripMenuItem.Text = "Zoom In"
        '
        'DiagramZoomOutStripMenuItem
        '
        Me.DiagramZoomOutStripMenuItem.Name = "DiagramZoomOutStripMenuItem"
        Me.DiagramZoomOutStripMenuItem.Text = "Zoom Out"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        '
        'FilterDesignerToolStripButton
        '
        Me.FilterDesignerToolStripButton.Name = "FilterDesignerToolStripButton"
        Me.FilterDesignerToolStripButton.Text = "Filter Designer"
        Me.FilterDesignerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuDataFilterDesigner
        '
        Me.mnuDataFilterDesigner.Name = "mnuDataFilterDesigner"
        Me.mnuDataFilterDesigner.Text = "Filter Designer"
        '
        'tlpTitleBar
        '
        Me.tlpTitleBar.Controls.Add(Me.TitleBar1)
        Me.tlpTitleBar.Controls.Add(Me.lblHR)
        Me.tlpTitleBar.Name = "tlpTitleBar"
        Me.tlpTitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTitleBar.ColumnCount = 1
        Me.tlpTitleBar.RowCount = 2
        Me.tlpTitleBar.Height = 30
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTitleBar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        '
        'TitleBar1
        '
        Me.TitleBar1.Name = "TitleBar1"
        Me.TitleBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleBar1.AutoSize = True
        Me.TitleBar1.AutoSize = False
        Me.TitleBar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TitleBar1.Text = "Data Query Designer"
        '
        'lblDataView
        '
        Me.lblDataView.Name = "lblDataView"
        Me.lblDataView.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDataView.Text = "Data View"
        Me.lblDataView.AutoSize = True
        Me.lblDataView.AutoSize = False
        Me.lblDataView.Height = 20
        Me.lblDataView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FindTreeViewContextMenu
        '
        Me.FindTreeViewContextMenu.Name = "FindTreeViewContextMenu"
        Me.FindTreeViewContextMenu.Text = "Find"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        '
        'FindXMLTreeViewContextMenu
        '
        Me.FindXMLTreeViewContextMenu.Name = "FindXMLTreeViewContextMenu"
        Me.FindXMLTreeViewContextMenu.Text = "Find XML"
        '
        'GUIDToolStripMenuItem
        '
        Me.GUIDToolStripMenuItem.Name = "GUIDToolStripMenuItem"
        Me.GUIDToolStripMenuItem.Text = "GUID"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        '
        'mnuFileOpenProject
        '
        Me.mnuFileOpenProject.Name = "mnuFileOpenProject"
        Me.mnuFileOpenProject.Text = "Open Project"
        '
        'mnuFileSaveProject
        '
        Me.mnuFileSaveProject.Name = "mnuFileSaveProject"
        Me.mnuFileSaveProject.Text = "Save Project"
        '
        'mnuFileSaveProjectAs
        '
        Me.mnuFileSaveProjectAs.Name = "mnuFileSaveProjectAs"
        Me.mnuFileSaveProjectAs.Text = "Save Project As"
        '
        'mnuFileCloseProject
        '
        Me.mnuFileCloseProject.Name = "mnuFileCloseProject"
        Me.mnuFileCloseProject.Text = "Close Project"
        '
        'FieldToolStripMenuItem
        '
        Me.FieldToolStripMenuItem.Name = "FieldToolStripMenuItem"
        Me.FieldToolStripMenuItem.Text = "Field"
        '
        'OperatorToolStripMenuItem
        '
        Me.OperatorToolStripMenuItem.Name = "OperatorToolStripMenuItem"
        Me.OperatorToolStripMenuItem.Text = "Operator"
        '
        'InsertOperatorContextMenuItem
        '
        Me.InsertOperatorContextMenuItem.Name = "InsertOperatorContextMenuItem"
        Me.InsertOperatorContextMenuItem.Text = "Insert Operator"
        '
        'InsertFieldContextMenuItem
        '
        Me.InsertFieldContextMenuItem.Name = "InsertFieldContextMenuItem"
        Me.InsertFieldContextMenuItem.Text = "Insert Field"
        '
        'FieldToolStripMenuButton
        '
        Me.FieldToolStripMenuButton.Name = "FieldToolStripMenuButton"
        Me.FieldToolStripMenuButton.Text = "Field"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        '
        'ToolsItemProjectEditorDesigner
        '
        Me.ToolsItemProjectEditorDesigner.Name = "ToolsItemProjectEditorDesigner"
        Me.ToolsItemProjectEditorDesigner.Text = "Project Editor Designer"
        '
        'ConstantToolStripMenuItem
        '
        Me.ConstantToolStripMenuItem.Name = "ConstantToolStripMenuItem"
        Me.ConstantToolStripMenuItem.Text = "Constant"
        '
        'ExpressionToolStripMenuItem
        '
        Me.ExpressionToolStripMenuItem.Name = "ExpressionToolStripMenuItem"
        Me.ExpressionToolStripMenuItem.Text = "Expression"
        '
        'InsertExpressionContextMenuItem
        '
        Me.InsertExpressionContextMenuItem.Name = "InsertExpressionContextMenuItem"
        Me.InsertExpressionContextMenuItem.Text = "Insert Expression"
        '
        'ExpressionToolStripSeparator
        '
        Me.ExpressionToolStripSeparator.Name = "ExpressionToolStripSeparator"
        Me.tabTables.Location = New System.Drawing.Point(6, 6)
        Me.tabTables.Size = New System.Drawing.Size(200, 100)
        Me.tabXML.Location = New System.Drawing.Point(212, 6)
        Me.tabXML.Size = New System.Drawing.Size(200, 100)
        Me.tabDiagram.Location = New System.Drawing.Point(418, 6)
        Me.tabDiagram.Size = New System.Drawing.Size(200, 100)
        Me.tabCommand.Location = New System.Drawing.Point(6, 6)
        Me.tabCommand.Size = New System.Drawing.Size(200, 100)
        Me.tabSchema.Location = New System.Drawing.Point(212, 6)
        Me.tabSchema.Size = New System.Drawing.Size(200, 100)
        Me.tabDataView.Location = New System.Drawing.Point(6, 6)
        Me.tabDataView.Size = New System.Drawing.Size(200, 100)
        Me.tabMessageLog.Location = New System.Drawing.Point(212, 6)
        Me.tabMessageLog.Size = New System.Drawing.Size(200, 100)
        Me.tabDataResults.Location = New System.Drawing.Point(6, 6)
        Me.tabDataResults.Size = New System.Drawing.Size(200, 100)
        Me.tabXMLResults.Location = New System.Drawing.Point(212, 6)
        Me.tabXMLResults.Size = New System.Drawing.Size(200, 100)
        Me.tabJSonResults.Location = New System.Drawing.Point(418, 6)
        Me.tabJSonResults.Size = New System.Drawing.Size(200, 100)
        Me.btnOpenJson.Location = New System.Drawing.Point(6, 6)
        Me.btnOpenJson.Size = New System.Drawing.Size(75, 23)
        '
        'Form
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.splitContainer1)
        Me.Controls.Add(Me.tlpTitleBar)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "DataQueryDesignerForm"
        Me.Text = "Data Query Designer"
        Me.tlpTitleBar.ResumeLayout(False)
        Me.DiagramContextMenuStrip.ResumeLayout(False)
        Me.DiagramContextMenuStrip.PerformLayout()
        Me.pnlXPath.ResumeLayout(False)
        Me.tlpDiagram.ResumeLayout(False)
        Me.tabDiagram.ResumeLayout(False)
        Me.XMLTreeViewContextMenuStrip.ResumeLayout(False)
        Me.XMLTreeViewContextMenuStrip.PerformLayout()
        Me.tabXML.ResumeLayout(False)
        Me.tabTables.ResumeLayout(False)
        Me.tabSchemaView.ResumeLayout(False)
        Me.JSonResultsTableLayoutPanel.ResumeLayout(False)
        Me.tabJSonResults.ResumeLayout(False)
        Me.SchemaContextMenuStrip.ResumeLayout(False)
        Me.SchemaContextMenuStrip.PerformLayout()
        Me.tabSchema.ResumeLayout(False)
        Me.tabCommand.ResumeLayout(False)
        Me.tabQueryView.ResumeLayout(False)
        Me.OpenXMLTableLayoutPanel.ResumeLayout(False)
        Me.SchemaTreeTableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.DataSchemaTableLayoutPanel.ResumeLayout(False)
        Me.SplitContainer6.ResumeLayout(False)
        Me.ResultTableLayoutPanel.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.PerformLayout()
        Me.ResultsStatusStrip.ResumeLayout(False)
        Me.ResultsStatusStrip.PerformLayout()
        Me.tabMessageLog.ResumeLayout(False)
        Me.XMLResultsTableLayoutPanel.ResumeLayout(False)
        Me.tabXMLResults.ResumeLayout(False)
        Me.tabDataResults.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        Me.tabDataView.ResumeLayout(False)
        Me.tabOutput.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        Me.DataGridContextMenu.ResumeLayout(False)
        Me.DataGridContextMenu.PerformLayout()
        Me.XMLContextMenuStrip.ResumeLayout(False)
        Me.XMLContextMenuStrip.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.QueryContextMenuStrip.ResumeLayout(False)
        Me.QueryContextMenuStrip.PerformLayout()
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me._mnuTree.ResumeLayout(False)
        Me._mnuTree.PerformLayout()
        Me.pnlOKCancel.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Every control field below is declared WithEvents, so a Handles clause follows whatever
    ''' object the field holds at the moment. Assigning a new object moves the handlers to it, and
    ''' assigning Nothing detaches them. Friend fields can be reached by any type in this assembly.
    ''' Narrowing one to Private is only safe when nothing else in the assembly reads it.
    ''' </summary>
    Friend WithEvents splitContainer1 As SplitContainer
    ''' <summary>
    ''' pnlOKCancel is docked Bottom, 32 px tall with 3 px padding, so its children get 32 - 3 - 3 =
    ''' 26 px of height. Docked children are laid out in reverse of the order they were added.
    ''' btnCancel takes the right edge first and btnOK sits to its left. WaitDial1 takes the left
    ''' edge, followed by RowTitleFolderNameLabel, FileNameTextBox and DataSourceNameTextBox.
    ''' lblStatus was added first and is docked Fill, so it gets whatever width is left. Reordering
    ''' the Add calls reorders the strip.
    ''' </summary>
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    ''' <summary>
    ''' AutoSize is set to True and then to False, so False wins and the width comes only from Fill
    ''' docking. With the 1000 px client width, 994 px is left inside the padding. WaitDial1 starts
    ''' hidden and takes no space, so lblStatus gets 994 - (120 + 200 + 160) - 2 × 75 = 364 px,
    ''' using the default 75 px button width. Showing WaitDial1 takes another 26 px, leaving 338.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' Cancel is the last child added to pnlOKCancel, so it docks first at the far right, and OK
    ''' sits directly to its left. InitializeComponent gives neither button a DialogResult, and it
    ''' does not assign the form's AcceptButton or CancelButton.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Passing the components container to the constructor registers this list with it, so
    ''' disposing components also disposes the list. It serves as trvSchema's ImageList. No images
    ''' are added here, so any image index a tree node uses must match images loaded at run time.
    ''' </summary>
    Friend WithEvents _imgList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' trvSchema's right-click menu, also owned by the components container. Its eleven entries
    ''' follow the AddRange order, not the order of the field declarations: hide/show tables, Open,
    ''' Find, Refresh, Properties and Cancel, split into groups by separators.
    ''' </summary>
    Friend WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _mnuHideThisTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuShowAllTables As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name this is a ToolStripSeparator, the first separator in _mnuTree, not a
    ''' clickable item.
    ''' </summary>
    Friend WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MainMenu1 is assigned as the form's MainMenuStrip and carries six top-level menus: File,
    ''' Edit, View, Data, Tools, Help. The form adds splitContainer1, tlpTitleBar, _toolStrip,
    ''' MainMenu1, pnlOKCancel and StatusStrip1 in that order, and docking runs backwards.
    ''' StatusStrip1 takes the very bottom and pnlOKCancel sits above it. MainMenu1 takes the top,
    ''' _toolStrip goes under it and tlpTitleBar under that. splitContainer1 fills what remains.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' The File menu holds 24 entries, grouped by separators in this order: document, project, data
    ''' source, export, printing, recent files and Exit.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separator between the Recent entry and Exit at the bottom of the File menu.
    ''' </summary>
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
    ''' <summary>
    ''' DisplayStyle is Text, so only the caption shows, even though _toolStrip uses SmallIcons as
    ''' its ImageList. Showing an icon needs both a different DisplayStyle and an image or
    ''' ImageIndex on the button.
    ''' </summary>
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCheckSql As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnViewResults As System.Windows.Forms.ToolStripButton
    Private WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The toolbar holds 38 items and mixes ToolStripButtons with ToolStripMenuItems such as
    ''' UndoToolStripButton, FieldToolStripMenuButton and SnippetToolStripMenuItem. A menu item
    ''' placed on a ToolStrip can carry its own drop-down, which is how the SQL snippet list opens
    ''' from the toolbar.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The Edit menu has 20 entries. The usual editing commands come first, then the insert
    ''' commands Insert Snippet, Field, Operator, Expression and Constant, and GUID last.
    ''' </summary>
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This entry sits in the Data menu below Schema Diagram, not in the File menu.
    ''' </summary>
    Friend WithEvents SaveXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Assigned as txtCommandText's ContextMenuStrip, so it opens on a right-click in the query
    ''' editor. It is owned by components. Its 28 entries run in this order: edit, paste variants,
    ''' find/replace, insert commands, Execute, Save, print and Cancel.
    ''' </summary>
    Friend WithEvents QueryContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuerySaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuerySelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The last entry of QueryContextMenuStrip.
    ''' </summary>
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
    ''' <summary>
    ''' Three separate objects offer execution: this toolbar button, QueryExecuteToolStripMenuRun in
    ''' the query menu and DataToolStripMenuExecute in the Data menu. Each raises its own Click
    ''' event, so a handler has to list all three for them to act alike.
    ''' </summary>
    Friend WithEvents btnExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents QueryPasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog on a PageSetupDialog throws ArgumentException unless at least one of Document,
    ''' PageSettings or PrinterSettings has been set beforehand.
    ''' </summary>
    Private WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    ''' <summary>
    ''' In the File menu, Page Setup comes first, then Print, then Preview Report.
    ''' </summary>
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Unlike the image lists and context menus, this is created without the components container,
    ''' as are PageSetupDialog1 and BackgroundWorker1. Disposing components therefore does not
    ''' dispose any of them.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Private WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Added to the form last, it docks first and so holds the bottom edge below pnlOKCancel. Its
    ''' four items, left to right, are the connection label, the file name label, an empty label and
    ''' ProgressBar1.
    ''' </summary>
    Private WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ShowLineNumbersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Starts with the text "Not connected", which is only the designer's value and changes only
    ''' when code assigns it.
    ''' </summary>
    Private WithEvents ToolStripStatusConnected As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Horizontal orientation stacks the two panels top over bottom, with the data source property
    ''' grid above the data table grid. SplitterDistance 108 of the designed 216 px height gives
    ''' each half 108 px. The container sits in SplitContainer6's lower panel.
    ''' </summary>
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
    ''' <summary>
    ''' Fills the right panel of splitContainer1, whose left 300 px hold tabSchemaView. The
    ''' horizontal split puts tabQueryView in the top 260 px of the designed 540 and the output
    ''' below. In Panel2, tabOutput (Fill) is added before ResultsStatusStrip (Bottom), so the strip
    ''' docks first along the bottom and the tabs fill the space above it.
    ''' </summary>
    Private WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' XmlDataResults' right-click menu, owned by components. Its twelve entries start with Open
    ''' and XQuery Open, followed by save, copy, select all, print, preview and Cancel.
    ''' </summary>
    Friend WithEvents XMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents XMLContextMenuSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents XMLContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents XMLContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XMLContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The "Cancel" entry at the end of XMLContextMenuStrip.
    ''' </summary>
    Private WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ImageList for _toolStrip, owned by components, with no images added here.
    ''' </summary>
    Private WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DataTableResultsGrid's right-click menu. The filter entries come first, then the auto-size
    ''' submenu, then save, copy, select all, print, preview and Cancel. DataSetResultsGrid gets no
    ''' context menu in this setup.
    ''' </summary>
    Private WithEvents DataGridContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents DataGridContextMenuSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataGridContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DataGridContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DataGridContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The "Cancel" entry at the end of DataGridContextMenu.
    ''' </summary>
    Private WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Panel2Collapsed = True hides Panel2 along with DataSetResultsGrid, so the DataTable grid in
    ''' Panel1 takes the whole results page. The orientation is left at its vertical default, so
    ''' setting the flag to False puts the two grids side by side.
    ''' </summary>
    Private WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Pages are indexed in Add order: Data View is 0 and Message Log is 1.
    ''' </summary>
    Friend WithEvents tabOutput As System.Windows.Forms.TabControl
    ''' <summary>
    ''' tabResults (Fill) is added before lblDataView (Top), so the 20 px label docks first across
    ''' the top and the results tabs fill the rest.
    ''' </summary>
    Friend WithEvents tabDataView As System.Windows.Forms.TabPage
    ''' <summary>
    ''' In Add order, Data Results is index 0, XML Results 1 and JSon Results 2. SelectedIndex
    ''' values follow these positions.
    ''' </summary>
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
    ''' <summary>
    ''' Fills the single cell of XMLResultsTableLayoutPanel and opens XMLContextMenuStrip on a
    ''' right-click.
    ''' </summary>
    Friend WithEvents XmlDataResults As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents tabMessageLog As System.Windows.Forms.TabPage
    Private WithEvents ResultsStatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' The first label in ResultsStatusStrip, starting as "Ready", with ResultsStripRowCount to its
    ''' right.
    ''' </summary>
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
    ''' <summary>
    ''' "Rows: 0" is the designer's starting text. It does not track the grid by itself, so it
    ''' changes only when code assigns it.
    ''' </summary>
    Friend WithEvents ResultsStripRowCount As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' An empty label between the file name label and ProgressBar1 in StatusStrip1.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Stop sits between Execute and Clear on the toolbar. DataToolStripMenuStop in the Data menu
    ''' is a separate item with its own Click event.
    ''' </summary>
    Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
    Private WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Starts with Visible = False. A hidden docked control takes no space, so the label and text
    ''' boxes to its right shift by 26 px when it is shown. That width matches the 26 px of height
    ''' inside pnlOKCancel.
    ''' </summary>
    Private WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    Private WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The Data menu has 15 entries in this order: Execute, Stop, Clear Result, the three filter
    ''' entries, Schema Diagram, Save XSD, Export and the Send submenu.
    ''' </summary>
    Private WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuStop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A two-entry submenu: Query and Results.
    ''' </summary>
    Private WithEvents mnuDataSend As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDataSendQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendResults As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A 1×1 table in SplitContainer4.Panel1 whose only control is DataTableResultsGrid.
    ''' </summary>
    Friend WithEvents ResultTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Sits in tlpTitleBar's second row, which is 2 px absolute. A Fixed3D border with empty text
    ''' draws a thin rule under the title. AutoSize ends as False, so the row sets its height.
    ''' </summary>
    Friend WithEvents lblHR As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's DataSource is bindingSource rather than a table, so new data is shown by pointing
    ''' bindingSource at it and the grid follows. Its right-click menu is DataGridContextMenu.
    ''' </summary>
    Friend WithEvents DataTableResultsGrid As ADGV.AdvancedDataGridView
    ''' <summary>
    ''' A filter or sort set through a BindingSource changes only the rows that are shown. The rows
    ''' in the underlying table are left as they are, so exports that read the table directly still
    ''' see every row.
    ''' </summary>
    Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
    Private WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Fills the Tables page. The schema tree and its buttons get the top 280 px of the designed
    ''' 500, and SplitContainer2 with the two property grids gets the rest.
    ''' </summary>
    Private WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' With one column and no cell positions given, controls fill cells in Add order. lblDataSource
    ''' lands in row 0 (20 px absolute) and the property grid in row 1 (100 % of what remains).
    ''' Adding another control ahead of the label would push both down a row.
    ''' </summary>
    Private WithEvents DataSchemaTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents DataSchemaPropertyGrid As System.Windows.Forms.PropertyGrid
    ''' <summary>
    ''' Same two-row layout as DataSchemaTableLayoutPanel: lblDataTableProperties in the 20 px row
    ''' and DataTablePropertyGrid in the rest.
    ''' </summary>
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataTableProperties As System.Windows.Forms.Label
    Friend WithEvents DataTablePropertyGrid As System.Windows.Forms.PropertyGrid
    ''' <summary>
    ''' trvSchema fills row 0 (100 %) and the button bar takes the 32 px row 1. At the designed 280
    ''' px panel height the tree gets 280 - 32 = 248 px.
    ''' </summary>
    Private WithEvents SchemaTreeTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Two 50 % columns. btnXQuery is added first and fills the left cell, and btnOpenXML fills the
    ''' right.
    ''' </summary>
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
    ''' <summary>
    ''' Sits in the File menu just above Exit. InitializeComponent adds no drop-down entries to it.
    ''' </summary>
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewReload As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Pages in Add order: Command is 0 and Schema is 1.
    ''' </summary>
    Friend WithEvents tabQueryView As System.Windows.Forms.TabControl
    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This and txtMessageLog share the same editor wrapper type. An edit action meant for the
    ''' query text has to be sent to the right instance, because a handler only knows which one
    ''' raised it through its sender.
    ''' </summary>
    Friend WithEvents txtCommandText As MIROVAN.ContentEditor.TextEditorControlWrapper
    ''' <summary>
    ''' The project, schema, data and builder editors that the form's .2 half reads and writes,
    ''' stacked in the schema tab; the project's file and data source names and its status.
    ''' </summary>
    Friend WithEvents DataQuery_ProjectEditor As DataQueryProjectEditor
    Friend WithEvents DataQuery_SchemaEditor As DataQuerySchemaEditor
    Friend WithEvents DataQuery_DataViewer As DataQueryDataViewer
    Friend WithEvents DataQuery_BuilderEditor As DataQueryBuilderEditor
    ''' <summary>
    ''' AutoSize is set True and then False, so it keeps a fixed 120 px width and starts with empty
    ''' text. It docks left, just right of WaitDial1.
    ''' </summary>
    Friend WithEvents RowTitleFolderNameLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' ReadOnly stops the user from typing but not code from setting Text. It is 200 px wide and
    ''' sits left of DataSourceNameTextBox.
    ''' </summary>
    Friend WithEvents FileNameTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' 160 px wide and read-only, like FileNameTextBox, and the rightmost of the left-docked
    ''' controls in pnlOKCancel.
    ''' </summary>
    Friend WithEvents DataSourceNameTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An Integer that starts at 0. InitializeComponent does not set it.
    ''' </summary>
    Private ProjectStatus As Integer
    ''' <summary>
    ''' A second Integer, also starting at 0. A value written to ProjectStatus does not appear here
    ''' unless it is copied over.
    ''' </summary>
    Private delegate_ProjectStatus As Integer
    ''' <summary>
    ''' The As New initializer creates this instance while the object is being constructed.
    ''' _mruManager has the same type but stays Nothing until something assigns it, so the two
    ''' fields never refer to one shared object unless one is assigned to the other.
    ''' </summary>
    Private DataQueryFileMRU As New MIROVAN.UtilityLibrary.MRUFileManager()
    ''' <summary>
    ''' Five children are all docked Fill in this one page: XmlDataSchema and the four DataQuery
    ''' editors. Fill controls share the same remaining area, so they overlap. XmlDataSchema was
    ''' added first and is frontmost in z-order, so it shows unless it is hidden or another control
    ''' is brought to the front.
    ''' </summary>
    Friend WithEvents tabSchema As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Opens SchemaContextMenuStrip on a right-click.
    ''' </summary>
    Private WithEvents XmlDataSchema As ICSharpCode.XmlEditor.XmlEditorControl
    ''' <summary>
    ''' Twelve entries: XML View Open, Refresh Schema, then save, copy, select all, print, preview
    ''' and Cancel.
    ''' </summary>
    Private WithEvents SchemaContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents SaveSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopySchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SelectAllSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PrintSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PreviewSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The "Cancel" entry at the end of SchemaContextMenuStrip.
    ''' </summary>
    Private WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RefreshSchemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Belongs to _mnuTree, the schema tree's menu, not to SchemaContextMenuStrip.
    ''' </summary>
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A submenu in DataGridContextMenu with two entries, one sizing by column header and one by
    ''' cell width.
    ''' </summary>
    Private WithEvents AutoSizeGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutoSizeColumnHeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutoSizeCellWidthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Despite its name this is a ToolStripMenuItem placed on _toolStrip, as are
    ''' RedoToolStripButton, CutToolStripButton, CopyToolStripButton, PasteToolStripButton and
    ''' FindToolStripButton. Unlike the ToolStripButtons, none of them gets DisplayStyle = Text
    ''' here.
    ''' </summary>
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
    ''' <summary>
    ''' The toolbar's Clear button, after Stop. ClearResultToolStripMenuItem in the Data menu is a
    ''' separate object.
    ''' </summary>
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ClearResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fills the Message Log page and opens TextContextMenuStrip on a right-click.
    ''' </summary>
    Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
    Private WithEvents XQueryOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The first entry of XMLContextMenuStrip, captioned "Open".
    ''' </summary>
    Private WithEvents XMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Belongs to SchemaContextMenuStrip, where it is the first entry.
    ''' </summary>
    Private WithEvents XMLViewOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PasteSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PasteSelectedToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These four entries, SELECT, INSERT, UPDATE and DELETE, form the drop-down of the toolbar's
    ''' SnippetToolStripMenuItem. Insert Snippet in the Edit menu and Snippet in the query menu are
    ''' separate items with no drop-down entries here.
    ''' </summary>
    Private WithEvents SELECTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents INSERTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UPDATEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DELETEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The first entry of XMLTreeViewContextMenuStrip.
    ''' </summary>
    Private WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its table has two rows: JSonDataResults fills row 0 (100 %) and btnOpenJson sits in the 30
    ''' px row 1.
    ''' </summary>
    Private WithEvents tabJSonResults As System.Windows.Forms.TabPage
    Private WithEvents JSonResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Not docked, so it keeps its 75×23 size, which fits within the 30 px row.
    ''' </summary>
    Private WithEvents btnOpenJson As System.Windows.Forms.Button
    Friend WithEvents JSonDataResults As MIROVAN.EnhControls.TextReport
    Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fills the left panel of splitContainer1, which is 300 px as designed. Pages in order: Tables
    ''' 0, XML 1, Diagram 2.
    ''' </summary>
    Friend WithEvents tabSchemaView As System.Windows.Forms.TabControl
    Friend WithEvents tabTables As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Row 0 of SchemaTreeTableLayoutPanel. It opens _mnuTree on a right-click and takes node
    ''' images from _imgList.
    ''' </summary>
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    ''' <summary>
    ''' XmlDataTree (Fill) is added before pnlXPath (Bottom), so the XPath bar docks first along the
    ''' bottom and the tree fills the space above it.
    ''' </summary>
    Friend WithEvents tabXML As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Opens XMLTreeViewContextMenuStrip on a right-click and takes node images from imgTreeList.
    ''' </summary>
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Private WithEvents imgTreeList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Eighteen entries: a copy group, an insert group, Find, Refresh, Properties and Cancel, split
    ''' by separators.
    ''' </summary>
    Private WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Private WithEvents InsertXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Field names and captions differ here: this item reads "Copy XPath Query",
    ''' XPathToolStripMenuItem1 reads "Copy XPath Value", ToolStripMenuItem2 "Copy Node XML",
    ''' ToolStripMenuItem3 "Copy Node Text" and ToolStripMenuItem4 "Insert Node XML".
    ''' </summary>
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
    ''' <summary>
    ''' The second item in StatusStrip1, starting with the text "File Name".
    ''' </summary>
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
    ''' <summary>
    ''' Sits after Save As in the File menu. Close Project and Close Data Source are separate items.
    ''' </summary>
    Private WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QueryDeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QueryReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The toolbar's filter group is "Filter", Clear Filter and Filter Designer. The Data menu and
    ''' the grid menu each carry their own separate objects for the same captions.
    ''' </summary>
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
    ''' <summary>
    ''' The only control in the 1×1 tlpDiagram. It opens DiagramContextMenuStrip on a right-click.
    ''' </summary>
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    Friend WithEvents pnlXPath As System.Windows.Forms.Panel
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    ''' <summary>
    ''' Added to pnlXPath first and docked Fill, so it gets the width left between lblXPath on the
    ''' left and btnCopyXPath on the right.
    ''' </summary>
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    ''' <summary>
    ''' AutoSize is set True and then False, so it keeps a fixed 45 px width.
    ''' </summary>
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    ''' <summary>
    ''' Seventeen entries in this order: Open XSD, expand, expand one level, zoom in and out, Copy
    ''' XPath, save, print, preview, find, refresh and Cancel.
    ''' </summary>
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
    ''' <summary>
    ''' The Data menu's Export entry gets no drop-down entries here. The File menu's Export Results
    ''' and Export Grid each get four: XML, CSV, JSon and XLSX.
    ''' </summary>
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
    ''' <summary>
    ''' 30 px tall with two rows. The 2 px absolute row goes to lblHR and the 100 % row gives
    ''' TitleBar1 30 - 2 = 28 px.
    ''' </summary>
    Private WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' AutoSize ends as False, so the title fills its 28 px row. Its text matches the form's Text.
    ''' </summary>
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
    ''' <summary>
    ''' The Edit menu's Field entry. FieldToolStripMenuButton on the toolbar and
    ''' InsertFieldContextMenuItem in the query menu are distinct objects, and none of the three
    ''' gets drop-down entries here.
    ''' </summary>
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
    ''' <summary>
    ''' Stays Nothing until assigned, separate from the DataQueryFileMRU instance created at
    ''' construction.
    ''' </summary>
    Private _mruManager As MIROVAN.UtilityLibrary.MRUFileManager

    ''' <summary>
    ''' These status strings start as Nothing, not as empty strings. String.Length or a method call
    ''' on one of them throws until it has been assigned.
    ''' </summary>
    Private strStatus As String
    Private strFormatStatus As String
    Private strQueryResultStatus As String
    ''' <summary>
    ''' Starts as False. It is a separate flag from the PageSetupDialog1 requirement described above
    ''' it.
    ''' </summary>
    Private bPageSetupSet As Boolean
    ''' <summary>
    ''' A PrintDocument holds its own PrinterSettings and DefaultPageSettings. Settings kept in a
    ''' separate field only reach a print job when they are copied onto the document before
    ''' printing.
    ''' </summary>
    Private documentToPrint As Printing.PrintDocument
    ''' <summary>
    ''' Nothing until assigned. Nothing here connects it to documentToPrint's own settings.
    ''' </summary>
    Private pr As PrinterSettings
    Private bContainXSD As Boolean
    Private bAutoOpenXML As Boolean
    ''' <summary>
    ''' Starts as False, like bContainXSD and bAutoOpenXML above it.
    ''' </summary>
    Private bChangedCommandText As Boolean
    ''' <summary>
    ''' Nothing until some code assigns it, like the status strings.
    ''' </summary>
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
    ''' <summary>
    ''' Starts as Nothing, as does _originalQuery. Both fields have the same type but are assigned
    ''' independently.
    ''' </summary>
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
    ''' <summary>
    ''' A separate path from _fileName. Setting one does not change the other.
    ''' </summary>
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
