Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Text
Imports Saxon.Api
Imports XSDDiagram
Imports XSDDiagram.Rendering

<LicenseProvider(GetType(Licensing.AppLicenseProvider))> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class JSonQueryDesignerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.imgTreeList = New System.Windows.Forms.ImageList(Me.components)
        Me.DataTableContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me._mnuView_15 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCheckXQuery = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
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
        Me.QuerySaveContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryCopyContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuerySelectContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryPrintContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryPreviewContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryCancelContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryCutContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryUndoContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryRedoContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.btnExecute = New System.Windows.Forms.ToolStripButton()
        Me.QueryPasteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryExecuteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndoSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.WaitDial1 = New MIROVAN.EnhControls.WaitDial()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSendQuery = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSendResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabDataView = New System.Windows.Forms.TabControl()
        Me.tabXML = New System.Windows.Forms.TabPage()
        Me.tabTables = New System.Windows.Forms.TabPage()
        Me.JSonDataTree = New JSonTreeView()
        Me.trvSchema = New System.Windows.Forms.TreeView()
        Me.miniToolStrip = New System.Windows.Forms.StatusStrip()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.tabOutput = New System.Windows.Forms.TabControl()
        Me.tabResultData = New System.Windows.Forms.TabPage()
        Me.tabResults = New System.Windows.Forms.TabControl()
        Me.tabDataResults = New System.Windows.Forms.TabPage()
        Me.XMLResultsTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOpenJSon = New System.Windows.Forms.Button()
        Me.tabMessageLog = New System.Windows.Forms.TabPage()
        Me.DataSchemaTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.DataSchemaPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.XMLTreeViewContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyXPathXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertXPathXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.JSonDataResults = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.tabQueryView = New System.Windows.Forms.TabControl()
        Me.tabCommand = New System.Windows.Forms.TabPage()
        Me.tabSchema = New System.Windows.Forms.TabPage()
        Me.XmlDataSchema = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.XMLViewContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.XMLViewRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLViewSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLViewCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLViewSelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLViewPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLViewPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.QueryFindContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowDataXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemDataNamespace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearResultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.txtMessageLog = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.XMLOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMLViewOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLViewFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.XPathToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSnippetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SnippetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuerySnippetContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpandXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseAllXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProjectAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.DocumentLengthStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FieldToolStripMenuButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertFieldContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileCloseProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.QueryDeleteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryReplaceContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyNodeJSonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatValidate = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabDiagram = New System.Windows.Forms.TabPage()
        Me.DiagramContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DiagramOpenXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCommandText = New MIROVAN.ContentEditor.TextEditorControlWrapper()
        Me.XPathNavBar = New MIROVAN.EnhControls.XPathNavBar()
        Me.tlpDiagram = New System.Windows.Forms.TableLayoutPanel()
        Me.XsdDiagramCtl = New XSDDiagramCtl()
        Me.pnlXPath = New System.Windows.Forms.Panel()
        Me.txtXPath = New System.Windows.Forms.TextBox()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.btnCopyXPath = New System.Windows.Forms.Button()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataSchemaDiagram = New System.Windows.Forms.ToolStripMenuItem()
        Me.expandOneLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewDataXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramPrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExportJSon = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomInStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomOutStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.ShowDataJSonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GUIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenDataTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenJSonTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.splitContainer1.SuspendLayout()
        Me.pnlOKCancel.SuspendLayout()
        Me.DataTableContextMenuStrip.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.QueryContextMenuStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.XMLContextMenuStrip.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.tabDataView.SuspendLayout()
        Me.tabXML.SuspendLayout()
        Me.tabTables.SuspendLayout()
        Me.miniToolStrip.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.tabOutput.SuspendLayout()
        Me.tabResultData.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.tabDataResults.SuspendLayout()
        Me.XMLResultsTableLayoutPanel.SuspendLayout()
        Me.tabMessageLog.SuspendLayout()
        Me.DataSchemaTableLayoutPanel.SuspendLayout()
        Me.XMLTreeViewContextMenuStrip.SuspendLayout()
        Me.tabQueryView.SuspendLayout()
        Me.tabCommand.SuspendLayout()
        Me.tabSchema.SuspendLayout()
        Me.XMLViewContextMenuStrip.SuspendLayout()
        Me.tabDiagram.SuspendLayout()
        Me.DiagramContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpDiagram.SuspendLayout()
        Me.pnlXPath.SuspendLayout()
        Me.tlpTitleBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitContainer1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.tabDataView)
        Me.splitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Size = New System.Drawing.Size(1000, 540)
        Me.splitContainer1.SplitterDistance = 300
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me.lblStatus)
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
        'imgTreeList
        '
        '
        'DataTableContextMenuStrip
        '
        Me.DataTableContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuHideThisTable, Me._mnuShowAllTables, Me.toolStripMenuItem1, Me.RefreshTreeContextMenu, Me.ToolStripSeparator31, Me.TreeContextMenuProperties, Me.ToolStripSeparator1, Me.CancelToolStripMenuItem1})
        Me.DataTableContextMenuStrip.Name = "DataTableContextMenuStrip"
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
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuViewMain, Me.mnuData, Me.mnuFormat, Me.mnuToolsMain, Me.mnuHelp})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolStripMenuItem, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileClose, Me.ToolStripSeparator26, Me.mnuFileOpenProject, Me.mnuFileSaveProject, Me.mnuFileSaveProjectAs, Me.mnuFileCloseProject, Me.ToolStripSeparator47, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.ConnectToolStripSeparator, Me.mnuFileExportResults, Me.ToolStripSeparator3, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePreviewReport, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me._mnuFileItem_13, Me.mnuFileExit})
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
        Me.mnuViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuView_1, Me._mnuView_15, Me.ToolStripSeparator38, Me.ShowDataToolStripMenuItem, Me.ShowDataXMLToolStripMenuItem, Me.ShowDataJSonToolStripMenuItem, Me.ToolStripSeparator10, Me.mnuViewDataXSD, Me.ShowLineNumbersToolStripMenuItem})
        Me.mnuViewMain.Name = "mnuViewMain"
        Me.mnuViewMain.Text = "View"
        '
        '_mnuView_15
        '
        Me._mnuView_15.Name = "_mnuView_15"
        Me._mnuView_15.Text = "Tables"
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
        'ConnectionToolStripSeparator
        '
        Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
        '
        'btnCheckXQuery
        '
        Me.btnCheckXQuery.Name = "btnCheckXQuery"
        Me.btnCheckXQuery.Text = "Check"
        Me.btnCheckXQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnOpenDataSource, Me.btnCloseDataSource, Me.ConnectionToolStripSeparator, Me.UndoToolStripButton, Me.RedoToolStripButton, Me.UndoRedoToolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.DeleteToolStripButton, Me.CutCopyToolStripSeparator, Me.FieldToolStripMenuButton, Me.SnippetToolStripMenuItem, Me.InsertToolStripSeparator, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.btnCheckXQuery, Me.btnExecute, Me.ClearToolStripButton, Me.ExecuteToolStripSeparator, Me.RefreshToolStripButton, Me.RefreshToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.ExitToolStripButton})
        Me._toolStrip.Name = "_toolStrip"
        Me._toolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._toolStrip.ImageList = Me.SmallIcons
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditUndoSeperator, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me._mnuEditItem_5, Me.mnuEditFind, Me.mnuEditReplace, Me.ToolStripSeparator28, Me.InsertToolStripMenuItem})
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
        Me.QueryContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueryUndoContextMenuItem, Me.QueryRedoContextMenuItem, Me.ToolStripSeparator5, Me.QueryCutContextMenuItem, Me.QueryCopyContextMenuItem, Me.QueryPasteContextMenuItem, Me.QueryDeleteContextMenuItem, Me.ToolStripSeparator16, Me.QuerySelectContextMenuItem, Me.QueryFindContextMenuItem, Me.QueryReplaceContextMenuItem, Me.ToolStripSeparator6, Me.QuerySnippetContextMenuItem, Me.InsertFieldContextMenuItem, Me.InsertItemToolStripMenuItem, Me.ToolStripSeparator11, Me.QueryExecuteContextMenuItem, Me.ToolStripSeparator7, Me.QuerySaveContextMenuItem, Me.ToolStripSeparator17, Me.QueryPrintContextMenuItem, Me.QueryPreviewContextMenuItem, Me.ToolStripSeparator18, Me.QueryCancelContextMenuItem})
        Me.QueryContextMenuStrip.Name = "QueryContextMenuStrip"
        '
        'QuerySaveContextMenuItem
        '
        Me.QuerySaveContextMenuItem.Name = "QuerySaveContextMenuItem"
        Me.QuerySaveContextMenuItem.Text = "Save"
        '
        'QueryCopyContextMenuItem
        '
        Me.QueryCopyContextMenuItem.Name = "QueryCopyContextMenuItem"
        Me.QueryCopyContextMenuItem.Text = "Copy"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'QuerySelectContextMenuItem
        '
        Me.QuerySelectContextMenuItem.Name = "QuerySelectContextMenuItem"
        Me.QuerySelectContextMenuItem.Text = "Select"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'QueryPrintContextMenuItem
        '
        Me.QueryPrintContextMenuItem.Name = "QueryPrintContextMenuItem"
        Me.QueryPrintContextMenuItem.Text = "Print"
        '
        'QueryPreviewContextMenuItem
        '
        Me.QueryPreviewContextMenuItem.Name = "QueryPreviewContextMenuItem"
        Me.QueryPreviewContextMenuItem.Text = "Preview"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'QueryCancelContextMenuItem
        '
        Me.QueryCancelContextMenuItem.Name = "QueryCancelContextMenuItem"
        Me.QueryCancelContextMenuItem.Text = "Cancel"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'QueryCutContextMenuItem
        '
        Me.QueryCutContextMenuItem.Name = "QueryCutContextMenuItem"
        Me.QueryCutContextMenuItem.Text = "Cut"
        '
        'QueryUndoContextMenuItem
        '
        Me.QueryUndoContextMenuItem.Name = "QueryUndoContextMenuItem"
        Me.QueryUndoContextMenuItem.Text = "Undo"
        '
        'QueryRedoContextMenuItem
        '
        Me.QueryRedoContextMenuItem.Name = "QueryRedoContextMenuItem"
        Me.QueryRedoContextMenuItem.Text = "Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'InsertItemToolStripMenuItem
        '
        Me.InsertItemToolStripMenuItem.Name = "InsertItemToolStripMenuItem"
        Me.InsertItemToolStripMenuItem.Text = "Insert Item"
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
        'QueryPasteContextMenuItem
        '
        Me.QueryPasteContextMenuItem.Name = "QueryPasteContextMenuItem"
        Me.QueryPasteContextMenuItem.Text = "Paste"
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
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        '
        'HelpProvider1
        '
        '
        '_mnuView_1
        '
        Me._mnuView_1.Name = "_mnuView_1"
        Me._mnuView_1.Text = "Data Tree"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusConnected, Me.FileNameStatusLabel, Me.DocumentLengthStatusLabel})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'QueryExecuteContextMenuItem
        '
        Me.QueryExecuteContextMenuItem.Name = "QueryExecuteContextMenuItem"
        Me.QueryExecuteContextMenuItem.Text = "Execute"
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
        'XMLContextMenuStrip
        '
        Me.XMLContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLOpenToolStripMenuItem, Me.XMLContextMenuSave, Me.XMLContextMenuCopy, Me.ToolStripSeparator12, Me.XMLContextMenuSelectAll, Me.ToolStripSeparator13, Me.XMLContextMenuPrint, Me.XMLContextMenuPrintPreview, Me.ToolStripSeparator14, Me.ToolStripMenuItem7})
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
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.TextSaveToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator15, Me.TextSelectToolStripMenuItem, Me.FindToolStripMenuItem, Me.ToolStripSeparator19, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator20, Me.CancelToolStripMenuItem})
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
        'SplitContainer5
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.tabQueryView)
        Me.SplitContainer5.Panel2.Controls.Add(Me.tabOutput)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer5.Size = New System.Drawing.Size(696, 540)
        Me.SplitContainer5.SplitterDistance = 300
        '
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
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
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataToolStripMenuExecute, Me.ClearResultToolStripMenuItem, Me.ToolStripSeparator24, Me.mnuDataSchemaDiagram, Me.SaveXSDToolStripMenuItem, Me.ToolStripSeparator23, Me.mnuDataSend})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Text = "Data"
        '
        'DataToolStripMenuExecute
        '
        Me.DataToolStripMenuExecute.Name = "DataToolStripMenuExecute"
        Me.DataToolStripMenuExecute.Text = "Data Tool Strip Menu Execute"
        '
        'mnuFileExportResults
        '
        Me.mnuFileExportResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExportXML, Me.mnuFileExportJSon})
        Me.mnuFileExportResults.Name = "mnuFileExportResults"
        Me.mnuFileExportResults.Text = "Export Results"
        '
        'mnuFileExportXML
        '
        Me.mnuFileExportXML.Name = "mnuFileExportXML"
        Me.mnuFileExportXML.Text = "File Export XML"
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
        'tabDataView
        '
        Me.tabDataView.Controls.Add(Me.tabXML)
        Me.tabDataView.Controls.Add(Me.tabTables)
        Me.tabDataView.Controls.Add(Me.tabDiagram)
        Me.tabDataView.Name = "tabDataView"
        Me.tabDataView.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabXML
        '
        Me.tabXML.Controls.Add(Me.JSonDataTree)
        Me.tabXML.Controls.Add(Me.XPathNavBar)
        Me.tabXML.Controls.Add(Me.pnlXPath)
        Me.tabXML.Name = "tabXML"
        Me.tabXML.Text = "XML"
        Me.tabXML.UseVisualStyleBackColor = True
        '
        'tabTables
        '
        Me.tabTables.Controls.Add(Me.trvSchema)
        Me.tabTables.Name = "tabTables"
        Me.tabTables.Text = "Tables"
        Me.tabTables.UseVisualStyleBackColor = True
        '
        'JSonDataTree
        '
        Me.JSonDataTree.Name = "JSonDataTree"
        Me.JSonDataTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JSonDataTree.ContextMenuStrip = Me.XMLTreeViewContextMenuStrip
        Me.JSonDataTree.ImageList = Me.imgTreeList
        '
        'trvSchema
        '
        Me.trvSchema.Name = "trvSchema"
        Me.trvSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSchema.ContextMenuStrip = Me.DataTableContextMenuStrip
        Me.trvSchema.ImageList = Me.imgTreeList
        '
        'miniToolStrip
        '
        Me.miniToolStrip.Name = "miniToolStrip"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DataSchemaTableLayoutPanel)
        Me.SplitContainer3.Panel2.Controls.Add(Me.XmlDataSchema)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Size = New System.Drawing.Size(680, 260)
        Me.SplitContainer3.SplitterDistance = 300
        '
        'tabOutput
        '
        Me.tabOutput.Controls.Add(Me.tabResultData)
        Me.tabOutput.Controls.Add(Me.tabMessageLog)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabResultData
        '
        Me.tabResultData.Controls.Add(Me.tabResults)
        Me.tabResultData.Name = "tabResultData"
        Me.tabResultData.Text = "Result Data"
        Me.tabResultData.UseVisualStyleBackColor = True
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tabDataResults)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabDataResults
        '
        Me.tabDataResults.Controls.Add(Me.XMLResultsTableLayoutPanel)
        Me.tabDataResults.Name = "tabDataResults"
        Me.tabDataResults.Text = "Data Results"
        Me.tabDataResults.UseVisualStyleBackColor = True
        '
        'XMLResultsTableLayoutPanel
        '
        Me.XMLResultsTableLayoutPanel.Controls.Add(Me.JSonDataResults)
        Me.XMLResultsTableLayoutPanel.Controls.Add(Me.btnOpenJSon)
        Me.XMLResultsTableLayoutPanel.Name = "XMLResultsTableLayoutPanel"
        Me.XMLResultsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XMLResultsTableLayoutPanel.ColumnCount = 1
        Me.XMLResultsTableLayoutPanel.RowCount = 2
        Me.XMLResultsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.XMLResultsTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        '
        'btnOpenJSon
        '
        Me.btnOpenJSon.Name = "btnOpenJSon"
        Me.btnOpenJSon.Text = "Open"
        '
        'tabMessageLog
        '
        Me.tabMessageLog.Controls.Add(Me.txtMessageLog)
        Me.tabMessageLog.Name = "tabMessageLog"
        Me.tabMessageLog.Text = "Message Log"
        Me.tabMessageLog.UseVisualStyleBackColor = True
        '
        'DataSchemaTableLayoutPanel
        '
        Me.DataSchemaTableLayoutPanel.Controls.Add(Me.lblDataSource)
        Me.DataSchemaTableLayoutPanel.Controls.Add(Me.DataSchemaPropertyGrid)
        Me.DataSchemaTableLayoutPanel.Name = "DataSchemaTableLayoutPanel"
        Me.DataSchemaTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataSchemaTableLayoutPanel.ColumnCount = 1
        Me.DataSchemaTableLayoutPanel.RowCount = 2
        Me.DataSchemaTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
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
        'XMLTreeViewContextMenuStrip
        '
        Me.XMLTreeViewContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyXPathXMLTreeViewContextMenu, Me.XPathToolStripMenuItem1, Me.CopySelectedToolStripMenuItem, Me.CopyNodeJSonToolStripMenuItem, Me.ToolStripSeparator25, Me.InsertXPathXMLTreeViewContextMenu, Me.ToolStripSeparator27, Me.OpenDataTreeViewContextMenu, Me.OpenJSonTreeViewContextMenu, Me.ToolStripSeparator46, Me.ToolStripSeparator39, Me.FindXMLTreeViewContextMenu, Me.ToolStripSeparator42, Me.ExpandXMLTreeViewContextMenu, Me.ExpandAllXMLTreeViewContextMenu, Me.ToolStripSeparator44, Me.CollapseXMLTreeViewContextMenu, Me.CollapseAllXMLTreeViewContextMenu, Me.ToolStripSeparator45, Me.PrintXMLTreeViewContextMenu, Me.PrintPreviewXMLTreeViewContextMenu, Me.ToolStripSeparator30, Me.RefreshXMLTreeViewContextMenu, Me.ToolStripSeparator29, Me.ToolStripMenuItem5})
        Me.XMLTreeViewContextMenuStrip.Name = "XMLTreeViewContextMenuStrip"
        '
        'CopyXPathXMLTreeViewContextMenu
        '
        Me.CopyXPathXMLTreeViewContextMenu.Name = "CopyXPathXMLTreeViewContextMenu"
        Me.CopyXPathXMLTreeViewContextMenu.Text = "Copy XPath XML"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Cancel"
        '
        'InsertXPathXMLTreeViewContextMenu
        '
        Me.InsertXPathXMLTreeViewContextMenu.Name = "InsertXPathXMLTreeViewContextMenu"
        Me.InsertXPathXMLTreeViewContextMenu.Text = "Insert XPath XML"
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
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertSnippetToolStripMenuItem, Me.InsertSelectedToolStripMenuItem, Me.FieldToolStripMenuItem, Me.SymbolToolStripMenuItem, Me.DateToolStripMenuItem, Me.GUIDToolStripMenuItem})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'ShowDataToolStripMenuItem
        '
        Me.ShowDataToolStripMenuItem.Name = "ShowDataToolStripMenuItem"
        Me.ShowDataToolStripMenuItem.Text = "Show Data"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        '
        'BackgroundWorker1
        '
        '
        'JSonDataResults
        '
        Me.JSonDataResults.Name = "JSonDataResults"
        Me.JSonDataResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JSonDataResults.ContextMenuStrip = Me.XMLContextMenuStrip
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
        'RefreshXMLTreeViewContextMenu
        '
        Me.RefreshXMLTreeViewContextMenu.Name = "RefreshXMLTreeViewContextMenu"
        Me.RefreshXMLTreeViewContextMenu.Text = "Refresh XML"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        '
        'RefreshTreeContextMenu
        '
        Me.RefreshTreeContextMenu.Name = "RefreshTreeContextMenu"
        Me.RefreshTreeContextMenu.Text = "Refresh Tree"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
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
        Me.tabCommand.Controls.Add(Me.TableLayoutPanel1)
        Me.tabCommand.Name = "tabCommand"
        Me.tabCommand.Text = "Command"
        Me.tabCommand.UseVisualStyleBackColor = True
        '
        'tabSchema
        '
        Me.tabSchema.Controls.Add(Me.SplitContainer3)
        Me.tabSchema.Name = "tabSchema"
        Me.tabSchema.Text = "Schema"
        Me.tabSchema.UseVisualStyleBackColor = True
        '
        'XmlDataSchema
        '
        Me.XmlDataSchema.Name = "XmlDataSchema"
        Me.XmlDataSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataSchema.ContextMenuStrip = Me.XMLViewContextMenuStrip
        '
        'XMLViewContextMenuStrip
        '
        Me.XMLViewContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLViewOpenToolStripMenuItem, Me.XMLViewRefreshToolStripMenuItem, Me.ToolStripSeparator33, Me.XMLViewSaveToolStripMenuItem, Me.XMLViewCopyToolStripMenuItem, Me.ToolStripSeparator32, Me.XMLViewSelectAllToolStripMenuItem, Me.XMLViewFindToolStripMenuItem, Me.ToolStripSeparator40, Me.XMLViewPrintToolStripMenuItem, Me.XMLViewPreviewToolStripMenuItem, Me.ToolStripSeparator34, Me.ToolStripSeparator35, Me.ToolStripMenuItem8})
        Me.XMLViewContextMenuStrip.Name = "XMLViewContextMenuStrip"
        '
        'XMLViewRefreshToolStripMenuItem
        '
        Me.XMLViewRefreshToolStripMenuItem.Name = "XMLViewRefreshToolStripMenuItem"
        Me.XMLViewRefreshToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'XMLViewSaveToolStripMenuItem
        '
        Me.XMLViewSaveToolStripMenuItem.Name = "XMLViewSaveToolStripMenuItem"
        Me.XMLViewSaveToolStripMenuItem.Text = "Save"
        '
        'XMLViewCopyToolStripMenuItem
        '
        Me.XMLViewCopyToolStripMenuItem.Name = "XMLViewCopyToolStripMenuItem"
        Me.XMLViewCopyToolStripMenuItem.Text = "Copy"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'XMLViewSelectAllToolStripMenuItem
        '
        Me.XMLViewSelectAllToolStripMenuItem.Name = "XMLViewSelectAllToolStripMenuItem"
        Me.XMLViewSelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        '
        'XMLViewPrintToolStripMenuItem
        '
        Me.XMLViewPrintToolStripMenuItem.Name = "XMLViewPrintToolStripMenuItem"
        Me.XMLViewPrintToolStripMenuItem.Text = "Print"
        '
        'XMLViewPreviewToolStripMenuItem
        '
        Me.XMLViewPreviewToolStripMenuItem.Name = "XMLViewPreviewToolStripMenuItem"
        Me.XMLViewPreviewToolStripMenuItem.Text = "Preview"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Cancel"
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
        'QueryFindContextMenuItem
        '
        Me.QueryFindContextMenuItem.Name = "QueryFindContextMenuItem"
        Me.QueryFindContextMenuItem.Text = "Find"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        '
        'ShowDataXMLToolStripMenuItem
        '
        Me.ShowDataXMLToolStripMenuItem.Name = "ShowDataXMLToolStripMenuItem"
        Me.ShowDataXMLToolStripMenuItem.Text = "Show Data XML"
        '
        'InsertToolStripSeparator
        '
        Me.InsertToolStripSeparator.Name = "InsertToolStripSeparator"
        '
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemXMLEditor, Me.ToolStripSeparator43, Me.ToolsItemDataNamespace})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Text = "Tools"
        '
        'ToolsItemDataNamespace
        '
        Me.ToolsItemDataNamespace.Name = "ToolsItemDataNamespace"
        Me.ToolsItemDataNamespace.Text = "Data Namespace"
        '
        'ClearResultToolStripMenuItem
        '
        Me.ClearResultToolStripMenuItem.Name = "ClearResultToolStripMenuItem"
        Me.ClearResultToolStripMenuItem.Text = "Clear Result"
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Text = "Clear"
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'txtMessageLog
        '
        Me.txtMessageLog.Name = "txtMessageLog"
        Me.txtMessageLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessageLog.ContextMenuStrip = Me.TextContextMenuStrip
        '
        'XMLOpenToolStripMenuItem
        '
        Me.XMLOpenToolStripMenuItem.Name = "XMLOpenToolStripMenuItem"
        Me.XMLOpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        '
        'XMLViewOpenToolStripMenuItem
        '
        Me.XMLViewOpenToolStripMenuItem.Name = "XMLViewOpenToolStripMenuItem"
        Me.XMLViewOpenToolStripMenuItem.Text = "Open"
        '
        'XMLViewFindToolStripMenuItem
        '
        Me.XMLViewFindToolStripMenuItem.Name = "XMLViewFindToolStripMenuItem"
        Me.XMLViewFindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'XPathToolStripMenuItem1
        '
        Me.XPathToolStripMenuItem1.Name = "XPathToolStripMenuItem1"
        Me.XPathToolStripMenuItem1.Text = "Copy XPath Value"
        '
        'InsertSelectedToolStripMenuItem
        '
        Me.InsertSelectedToolStripMenuItem.Name = "InsertSelectedToolStripMenuItem"
        Me.InsertSelectedToolStripMenuItem.Text = "Insert Selected"
        '
        'CopySelectedToolStripMenuItem
        '
        Me.CopySelectedToolStripMenuItem.Name = "CopySelectedToolStripMenuItem"
        Me.CopySelectedToolStripMenuItem.Text = "Copy Selected"
        '
        'TextOpenToolStripMenuItem
        '
        Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
        Me.TextOpenToolStripMenuItem.Text = "Open"
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Text = "File Name"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'FindXMLTreeViewContextMenu
        '
        Me.FindXMLTreeViewContextMenu.Name = "FindXMLTreeViewContextMenu"
        Me.FindXMLTreeViewContextMenu.Text = "Find XML"
        '
        'InsertSnippetToolStripMenuItem
        '
        Me.InsertSnippetToolStripMenuItem.Name = "InsertSnippetToolStripMenuItem"
        Me.InsertSnippetToolStripMenuItem.Text = "Insert Snippet"
        '
        'SnippetToolStripMenuItem
        '
        Me.SnippetToolStripMenuItem.Name = "SnippetToolStripMenuItem"
        Me.SnippetToolStripMenuItem.Text = "Snippet"
        '
        'QuerySnippetContextMenuItem
        '
        Me.QuerySnippetContextMenuItem.Name = "QuerySnippetContextMenuItem"
        Me.QuerySnippetContextMenuItem.Text = "Snippet"
        '
        'ToolsItemXMLEditor
        '
        Me.ToolsItemXMLEditor.Name = "ToolsItemXMLEditor"
        Me.ToolsItemXMLEditor.Text = "XML Editor"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        '
        'ExpandXMLTreeViewContextMenu
        '
        Me.ExpandXMLTreeViewContextMenu.Name = "ExpandXMLTreeViewContextMenu"
        Me.ExpandXMLTreeViewContextMenu.Text = "Expand XML"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        '
        'CollapseXMLTreeViewContextMenu
        '
        Me.CollapseXMLTreeViewContextMenu.Name = "CollapseXMLTreeViewContextMenu"
        Me.CollapseXMLTreeViewContextMenu.Text = "Collapse XML"
        '
        'ExpandAllXMLTreeViewContextMenu
        '
        Me.ExpandAllXMLTreeViewContextMenu.Name = "ExpandAllXMLTreeViewContextMenu"
        Me.ExpandAllXMLTreeViewContextMenu.Text = "Expand All XML"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        '
        'CollapseAllXMLTreeViewContextMenu
        '
        Me.CollapseAllXMLTreeViewContextMenu.Name = "CollapseAllXMLTreeViewContextMenu"
        Me.CollapseAllXMLTreeViewContextMenu.Text = "Collapse All XML"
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
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        '
        'DocumentLengthStatusLabel
        '
        Me.DocumentLengthStatusLabel.Name = "DocumentLengthStatusLabel"
        Me.DocumentLengthStatusLabel.Text = "Document Length"
        '
        'FieldToolStripMenuItem
        '
        Me.FieldToolStripMenuItem.Name = "FieldToolStripMenuItem"
        Me.FieldToolStripMenuItem.Text = "Field"
        '
        'FieldToolStripMenuButton
        '
        Me.FieldToolStripMenuButton.Name = "FieldToolStripMenuButton"
        Me.FieldToolStripMenuButton.Text = "Field"
        '
        'InsertFieldContextMenuItem
        '
        Me.InsertFieldContextMenuItem.Name = "InsertFieldContextMenuItem"
        Me.InsertFieldContextMenuItem.Text = "Insert Field"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "Close"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'mnuFileCloseProject
        '
        Me.mnuFileCloseProject.Name = "mnuFileCloseProject"
        Me.mnuFileCloseProject.Text = "Close Project"
        '
        'RefreshToolStripSeparator
        '
        Me.RefreshToolStripSeparator.Name = "RefreshToolStripSeparator"
        '
        'QueryDeleteContextMenuItem
        '
        Me.QueryDeleteContextMenuItem.Name = "QueryDeleteContextMenuItem"
        Me.QueryDeleteContextMenuItem.Text = "Delete"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Text = "Delete"
        '
        'mnuEditReplace
        '
        Me.mnuEditReplace.Name = "mnuEditReplace"
        Me.mnuEditReplace.Text = "Replace"
        '
        'QueryReplaceContextMenuItem
        '
        Me.QueryReplaceContextMenuItem.Name = "QueryReplaceContextMenuItem"
        Me.QueryReplaceContextMenuItem.Text = "Replace"
        '
        'CopyNodeJSonToolStripMenuItem
        '
        Me.CopyNodeJSonToolStripMenuItem.Name = "CopyNodeJSonToolStripMenuItem"
        Me.CopyNodeJSonToolStripMenuItem.Text = "Copy Node JSon"
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatValidate})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Text = "Format"
        '
        'mnuFormatValidate
        '
        Me.mnuFormatValidate.Name = "mnuFormatValidate"
        Me.mnuFormatValidate.Text = "Validate"
        '
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Text = "Symbol"
        '
        'DateToolStripMenuItem
        '
        Me.DateToolStripMenuItem.Name = "DateToolStripMenuItem"
        Me.DateToolStripMenuItem.Text = "Date"
        '
        'tabDiagram
        '
        Me.tabDiagram.Controls.Add(Me.tlpDiagram)
        Me.tabDiagram.Name = "tabDiagram"
        Me.tabDiagram.Text = "Diagram"
        Me.tabDiagram.UseVisualStyleBackColor = True
        '
        'DiagramContextMenuStrip
        '
        Me.DiagramContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagramOpenXSDToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripSeparator21, Me.DiagramExpandToolStripMenuItem, Me.expandOneLevelToolStripMenuItem, Me.ToolStripSeparator4, Me.DiagramZoomInStripMenuItem, Me.DiagramZoomOutStripMenuItem, Me.toolStripMenuItem3, Me.CopyXPathToolStripMenuItem, Me.saveDiagramToolStripMenuItem, Me.ToolStripSeparator22, Me.ToolStripSeparator36, Me.DiagramPrintToolStripMenuItem, Me.DiagramPrintPreviewToolStripMenuItem, Me.ToolStripSeparator41, Me.DiagramFindToolStripMenuItem, Me.ToolStripSeparator37, Me.DiagramRefreshToolStripMenuItem, Me.ToolStripSeparator9, Me.DiagramCancelToolStripMenuItem})
        Me.DiagramContextMenuStrip.Name = "DiagramContextMenuStrip"
        '
        'DiagramOpenXSDToolStripMenuItem
        '
        Me.DiagramOpenXSDToolStripMenuItem.Name = "DiagramOpenXSDToolStripMenuItem"
        Me.DiagramOpenXSDToolStripMenuItem.Text = "Open XSD"
        '
        'DiagramExpandToolStripMenuItem
        '
        Me.DiagramExpandToolStripMenuItem.Name = "DiagramExpandToolStripMenuItem"
        Me.DiagramExpandToolStripMenuItem.Text = "Expand"
        '
        'toolStripMenuItem3
        '
        Me.toolStripMenuItem3.Name = "toolStripMenuItem3"
        '
        'DiagramCancelToolStripMenuItem
        '
        Me.DiagramCancelToolStripMenuItem.Name = "DiagramCancelToolStripMenuItem"
        Me.DiagramCancelToolStripMenuItem.Text = "Cancel"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.txtCommandText)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.RowCount = 1
        '
        'txtCommandText
        '
        Me.txtCommandText.Name = "txtCommandText"
        Me.txtCommandText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommandText.ContextMenuStrip = Me.QueryContextMenuStrip
        '
        'XPathNavBar
        '
        Me.XPathNavBar.Name = "XPathNavBar"
        Me.XPathNavBar.Dock = System.Windows.Forms.DockStyle.Top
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
        'btnCopyXPath
        '
        Me.btnCopyXPath.Name = "btnCopyXPath"
        Me.btnCopyXPath.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCopyXPath.Text = "Copy"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'mnuDataSchemaDiagram
        '
        Me.mnuDataSchemaDiagram.Name = "mnuDataSchemaDiagram"
        Me.mnuDataSchemaDiagram.Text = "Schema Diagram"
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
        'mnuViewDataXSD
        '
        Me.mnuViewDataXSD.Name = "mnuViewDataXSD"
        Me.mnuViewDataXSD.Text = "View Data XSD"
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
        'DiagramRefreshToolStripMenuItem
        '
        Me.DiagramRefreshToolStripMenuItem.Name = "DiagramRefreshToolStripMenuItem"
        Me.DiagramRefreshToolStripMenuItem.Text = "Refresh"
        '
        'DiagramFindToolStripMenuItem
        '
        Me.DiagramFindToolStripMenuItem.Name = "DiagramFindToolStripMenuItem"
        Me.DiagramFindToolStripMenuItem.Text = "Find"
        '
        'PrintXMLTreeViewContextMenu
        '
        Me.PrintXMLTreeViewContextMenu.Name = "PrintXMLTreeViewContextMenu"
        Me.PrintXMLTreeViewContextMenu.Text = "Print XML"
        '
        'PrintPreviewXMLTreeViewContextMenu
        '
        Me.PrintPreviewXMLTreeViewContextMenu.Name = "PrintPreviewXMLTreeViewContextMenu"
        Me.PrintPreviewXMLTreeViewContextMenu.Text = "Print Preview XML"
        '
        'mnuFileExportJSon
        '
        Me.mnuFileExportJSon.Name = "mnuFileExportJSon"
        Me.mnuFileExportJSon.Text = "File Export JSon"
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
        Me.TitleBar1.Text = "JSon Query Designer"
        '
        'ShowDataJSonToolStripMenuItem
        '
        Me.ShowDataJSonToolStripMenuItem.Name = "ShowDataJSonToolStripMenuItem"
        Me.ShowDataJSonToolStripMenuItem.Text = "Show Data JSon"
        '
        'GUIDToolStripMenuItem
        '
        Me.GUIDToolStripMenuItem.Name = "GUIDToolStripMenuItem"
        Me.GUIDToolStripMenuItem.Text = "GUID"
        '
        'saveDiagramToolStripMenuItem
        '
        Me.saveDiagramToolStripMenuItem.Name = "saveDiagramToolStripMenuItem"
        Me.saveDiagramToolStripMenuItem.Text = "Save Diagram"
        '
        'CopyXPathToolStripMenuItem
        '
        Me.CopyXPathToolStripMenuItem.Name = "CopyXPathToolStripMenuItem"
        Me.CopyXPathToolStripMenuItem.Text = "Copy XPath"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'OpenDataTreeViewContextMenu
        '
        Me.OpenDataTreeViewContextMenu.Name = "OpenDataTreeViewContextMenu"
        Me.OpenDataTreeViewContextMenu.Text = "Open Data"
        '
        'OpenJSonTreeViewContextMenu
        '
        Me.OpenJSonTreeViewContextMenu.Name = "OpenJSonTreeViewContextMenu"
        Me.OpenJSonTreeViewContextMenu.Text = "Open JSon"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.tabXML.Location = New System.Drawing.Point(6, 6)
        Me.tabXML.Size = New System.Drawing.Size(200, 100)
        Me.tabTables.Location = New System.Drawing.Point(212, 6)
        Me.tabTables.Size = New System.Drawing.Size(200, 100)
        Me.tabDiagram.Location = New System.Drawing.Point(418, 6)
        Me.tabDiagram.Size = New System.Drawing.Size(200, 100)
        Me.tabCommand.Location = New System.Drawing.Point(6, 6)
        Me.tabCommand.Size = New System.Drawing.Size(200, 100)
        Me.tabSchema.Location = New System.Drawing.Point(212, 6)
        Me.tabSchema.Size = New System.Drawing.Size(200, 100)
        Me.tabResultData.Location = New System.Drawing.Point(6, 6)
        Me.tabResultData.Size = New System.Drawing.Size(200, 100)
        Me.tabMessageLog.Location = New System.Drawing.Point(212, 6)
        Me.tabMessageLog.Size = New System.Drawing.Size(200, 100)
        Me.tabDataResults.Location = New System.Drawing.Point(6, 6)
        Me.tabDataResults.Size = New System.Drawing.Size(200, 100)
        Me.btnOpenJSon.Location = New System.Drawing.Point(6, 6)
        Me.btnOpenJSon.Size = New System.Drawing.Size(75, 23)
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
        Me.Name = "JSonQueryDesignerForm"
        Me.Text = "JSon Query Designer"
        Me.tlpTitleBar.ResumeLayout(False)
        Me.pnlXPath.ResumeLayout(False)
        Me.tlpDiagram.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.DiagramContextMenuStrip.ResumeLayout(False)
        Me.DiagramContextMenuStrip.PerformLayout()
        Me.tabDiagram.ResumeLayout(False)
        Me.XMLViewContextMenuStrip.ResumeLayout(False)
        Me.XMLViewContextMenuStrip.PerformLayout()
        Me.tabSchema.ResumeLayout(False)
        Me.tabCommand.ResumeLayout(False)
        Me.tabQueryView.ResumeLayout(False)
        Me.XMLTreeViewContextMenuStrip.ResumeLayout(False)
        Me.XMLTreeViewContextMenuStrip.PerformLayout()
        Me.DataSchemaTableLayoutPanel.ResumeLayout(False)
        Me.tabMessageLog.ResumeLayout(False)
        Me.XMLResultsTableLayoutPanel.ResumeLayout(False)
        Me.tabDataResults.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        Me.tabResultData.ResumeLayout(False)
        Me.tabOutput.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.miniToolStrip.ResumeLayout(False)
        Me.miniToolStrip.PerformLayout()
        Me.tabTables.ResumeLayout(False)
        Me.tabXML.ResumeLayout(False)
        Me.tabDataView.ResumeLayout(False)
        Me.SplitContainer5.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.PerformLayout()
        Me.XMLContextMenuStrip.ResumeLayout(False)
        Me.XMLContextMenuStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.QueryContextMenuStrip.ResumeLayout(False)
        Me.QueryContextMenuStrip.PerformLayout()
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.DataTableContextMenuStrip.ResumeLayout(False)
        Me.DataTableContextMenuStrip.PerformLayout()
        Me.pnlOKCancel.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub


    ''' <summary>
    ''' Each WithEvents field lets procedures bind to its events with Handles. Setting the field to
    ''' a new control moves those handlers to it, and setting it to Nothing unhooks them.
    ''' </summary>
    Friend WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Docked at the bottom, 32 pixels high with 3 pixels of padding. Docked children are laid out
    ''' from the last added to the first, so btnCancel takes the right edge and btnOK sits to its
    ''' left. WaitDial1 takes the left edge, and lblStatus, added first, fills what is left. The
    ''' form adds StatusStrip1 after this panel, so the status strip ends up below it.
    ''' </summary>
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    ''' <summary>
    ''' AutoSize is set to True and then to False in InitializeComponent. The last assignment wins,
    ''' so the label keeps the size its Fill docking gives it instead of shrinking to its text,
    ''' which starts empty.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Shared by JSonDataTree and trvSchema, so an image index means the same picture in both
    ''' trees. It is created with the components container, and InitializeComponent adds no images,
    ''' so nodes show no icon until images are put into it.
    ''' </summary>
    Friend WithEvents imgTreeList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Context menu of trvSchema on the Tables tab. Its items run Hide This Table and Show All
    ''' Tables, then Refresh Tree, then Tree Context Menu Properties, then Cancel, with a separator
    ''' between each group.
    ''' </summary>
    Friend WithEvents DataTableContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _mnuHideThisTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuShowAllTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Set as the form's MainMenuStrip. The form adds it after _toolStrip and tlpTitleBar, and the
    ''' last-added Top control is docked first. So the menu sits at the very top, the tool strip
    ''' below it and the title bar below that, with splitContainer1 filling the rest.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Its drop-down groups items by separators. First come New, Open, Save, Save As and Close,
    ''' then the four project commands, then opening and closing the data source, then Export
    ''' Results. After those come page setup, print and preview, then Recent, and last Exit.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Holds Data Tree and Tables, then three Show Data items (plain, XML and JSon), then View Data
    ''' XSD and Show Line Numbers.
    ''' </summary>
    Friend WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuView_15 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like every ToolStripButton configured here, its DisplayStyle is Text, so it shows only its
    ''' caption even though _toolStrip has SmallIcons as its ImageList. Open Data Source and Close
    ''' Data Source sit together on the strip, before ConnectionToolStripSeparator.
    ''' </summary>
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCheckXQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Items run, between separators: New, Open and Save; the two data source buttons; Undo and
    ''' Redo; Cut, Copy, Paste and Delete; Field and Snippet; Find; Check, Execute and Clear;
    ''' Refresh; Print and Print Preview; Exit. Undo, Redo, Cut, Copy, Paste, Find, Field and
    ''' Snippet are ToolStripMenuItem objects, not ToolStripButton. A cast of those items to
    ''' ToolStripButton throws InvalidCastException.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Undo and Redo, then Cut, Copy, Paste and Delete, then Select All, then Find and Replace, and
    ''' last the Insert submenu, each group split by a separator.
    ''' </summary>
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Attached as the context menu of txtCommandText. It repeats the edit commands, then offers
    ''' Snippet, Insert Field and Insert Item, then Execute, Save, Print, Preview and Cancel.
    ''' </summary>
    Friend WithEvents QueryContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuerySaveContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryCopyContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuerySelectContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryPrintContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryPreviewContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryCancelContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryCutContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryUndoContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryRedoContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents QueryPasteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog throws ArgumentException when the dialog has no page settings. Assigning a
    ''' PrintDocument to its Document property supplies them, so that assignment has to happen
    ''' before the dialog is shown.
    ''' </summary>
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' InitializeComponent sets no help namespace or help keys on it. It is created without the
    ''' components container, as are PageSetupDialog1 and BackgroundWorker1, while the ImageLists
    ''' and context menus are created with that container.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Holds three labels whose starting texts are Not connected, File Name and Document Length. It
    ''' is the last control the form adds, so it is docked first and stays at the very bottom, below
    ''' pnlOKCancel.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ShowLineNumbersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusConnected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryExecuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndoSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Context menu of JSonDataResults on the Data Results tab, with Open, Save, Copy, Select All,
    ''' Print, Print Preview and Cancel.
    ''' </summary>
    Friend WithEvents XMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents XMLContextMenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ImageList of _toolStrip, created with the components container. InitializeComponent loads no
    ''' images into it, and each ToolStripButton it configures is text-only.
    ''' </summary>
    Friend WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Context menu of txtMessageLog on the Message Log tab, with Open, Save, Copy, Select, Find,
    ''' Print, Preview and Cancel.
    ''' </summary>
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Horizontal orientation stacks Panel1 above Panel2, putting tabQueryView on top and tabOutput
    ''' below. SplitterDistance is measured from the top. With the design height of 540 and the
    ''' default 4-pixel splitter, the query tabs get 300 pixels and the output tabs 236.
    ''' </summary>
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Hidden and docked left, 26 pixels wide, inside pnlOKCancel. Docking skips invisible
    ''' controls, so while it is hidden lblStatus reaches the left edge of the panel. Showing it
    ''' pushes the label 26 pixels to the right.
    ''' </summary>
    Friend WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Holds Execute and Clear Result, then Schema Diagram and Save XSD, then the Send submenu with
    ''' Query and Results.
    ''' </summary>
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuExecute As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Submenu with the XML and JSon export items. It sits in the File menu between the data source
    ''' group and the printing group.
    ''' </summary>
    Friend WithEvents mnuFileExportResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendResults As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fills splitContainer1.Panel1. Tab pages take their order from Controls.Add, so XML is page
    ''' 0, Tables is page 1 and Diagram is page 2.
    ''' </summary>
    Friend WithEvents tabDataView As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Holds JSonDataTree, XPathNavBar and pnlXPath. The last-added docked control is laid out
    ''' first, so pnlXPath takes the bottom and XPathNavBar the top. JSonDataTree, added first,
    ''' fills the space between them.
    ''' </summary>
    Friend WithEvents tabXML As System.Windows.Forms.TabPage
    Friend WithEvents tabTables As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Its context menu is XMLTreeViewContextMenuStrip, and its images come from imgTreeList.
    ''' </summary>
    Friend WithEvents JSonDataTree As JSonTreeView
    ''' <summary>
    ''' Fills the Tables tab, uses DataTableContextMenuStrip and shares imgTreeList with
    ''' JSonDataTree.
    ''' </summary>
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents miniToolStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Sits on the Schema tab. With the default vertical orientation, Panel1 is on the left and
    ''' holds DataSchemaTableLayoutPanel, and Panel2 holds XmlDataSchema. A SplitterDistance of 300
    ''' in the design width of 680 leaves 376 pixels for the editor after the 4-pixel splitter.
    ''' </summary>
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Fills SplitContainer5.Panel2 with two pages: Result Data as page 0 and Message Log as page
    ''' 1.
    ''' </summary>
    Friend WithEvents tabOutput As System.Windows.Forms.TabControl
    Friend WithEvents tabResultData As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Nested inside the Result Data page, with a single page, tabDataResults.
    ''' </summary>
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents tabDataResults As System.Windows.Forms.TabPage
    ''' <summary>
    ''' One column and two rows, where row 0 takes 100 percent and row 1 a fixed 30 pixels. Controls
    ''' added without a cell go to the next free cell in order, so JSonDataResults, added first,
    ''' lands in row 0 and btnOpenJSon in row 1. At the 100-pixel design height of tabDataResults,
    ''' the editor row gets 70 pixels.
    ''' </summary>
    Friend WithEvents XMLResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Placed in row 1 of XMLResultsTableLayoutPanel, so the panel sets its position over the
    ''' Location assigned in InitializeComponent. Its 23-pixel height plus the default 3-pixel
    ''' margins above and below needs 29 pixels, which fits the 30-pixel row.
    ''' </summary>
    Friend WithEvents btnOpenJSon As System.Windows.Forms.Button
    Friend WithEvents tabMessageLog As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Row 0 is a fixed 24 pixels for lblDataSource, and row 1 takes the rest for
    ''' DataSchemaPropertyGrid, with the cells filled in Controls.Add order.
    ''' </summary>
    Friend WithEvents DataSchemaTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent assigns no SelectedObject, so the grid starts empty.
    ''' </summary>
    Friend WithEvents DataSchemaPropertyGrid As System.Windows.Forms.PropertyGrid
    ''' <summary>
    ''' Context menu of JSonDataTree. Its groups cover copying (XPath, XPath value, selected text,
    ''' node JSon), inserting an XPath, and opening data or JSon. Further groups cover Find, expand
    ''' and collapse, print and preview, Refresh, and Cancel.
    ''' </summary>
    Friend WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sits in the 2-pixel second row of tlpTitleBar. With AutoSize ending False, Fill docking and
    ''' a Fixed3D border, it draws as a thin rule under the title.
    ''' </summary>
    Friend WithEvents lblHR As System.Windows.Forms.Label
    ''' <summary>
    ''' Last item of the Edit menu, holding the Snippet, Selected, Field, Symbol, Date and GUID
    ''' submenu items.
    ''' </summary>
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so no control on this form may be touched there.
    ''' Results have to come back through ReportProgress or RunWorkerCompleted, which run on the UI
    ''' thread when the worker is started from it. Calling RunWorkerAsync while IsBusy is True
    ''' throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Fills row 0 of XMLResultsTableLayoutPanel and uses XMLContextMenuStrip.
    ''' </summary>
    Friend WithEvents JSonDataResults As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' InitializeComponent creates no drop-down items under it. It sits between
    ''' mnuFileRecentSeperator and the separator before Exit.
    ''' </summary>
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Fills SplitContainer5.Panel1 with the Command page at index 0 and the Schema page at index
    ''' 1.
    ''' </summary>
    Friend WithEvents tabQueryView As System.Windows.Forms.TabControl
    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    Friend WithEvents tabSchema As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Fills SplitContainer3.Panel2 on the Schema tab and uses XMLViewContextMenuStrip.
    ''' </summary>
    Friend WithEvents XmlDataSchema As ICSharpCode.XmlEditor.XmlEditorControl
    ''' <summary>
    ''' Context menu of XmlDataSchema: Open and Refresh, then Save and Copy, then Select All and
    ''' Find, then Print and Preview, and last Cancel.
    ''' </summary>
    Friend WithEvents XMLViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents XMLViewRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLViewSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLViewCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLViewSelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLViewPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLViewPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryFindContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowDataXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Holds XML Editor and, after a separator, Data Namespace.
    ''' </summary>
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Fills the Message Log page and uses TextContextMenuStrip.
    ''' </summary>
    Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents XMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMLViewOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLViewFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XPathToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuerySnippetContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveProjectAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FieldToolStripMenuButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertFieldContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileCloseProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryDeleteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryReplaceContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyNodeJSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Third page of tabDataView; it holds tlpDiagram, which in turn holds XsdDiagramCtl.
    ''' </summary>
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Context menu of XsdDiagramCtl. Its groups are Open XSD; Expand and Expand One Level; Zoom In
    ''' and Zoom Out; Copy XPath and Save Diagram; Print and Print Preview; Find; Refresh; and
    ''' Cancel.
    ''' </summary>
    Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One column and one row, holding txtCommandText on the Command page.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCommandText As MIROVAN.ContentEditor.TextEditorControlWrapper
    ''' <summary>
    ''' Docked to the top of the XML page, above JSonDataTree.
    ''' </summary>
    Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
    Friend WithEvents tlpDiagram As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    ''' <summary>
    ''' Docked at the bottom of the XML page, 30 pixels high with 3 pixels of padding. btnCopyXPath,
    ''' added last, is docked first to the right, lblXPath takes 45 pixels on the left, and txtXPath
    ''' fills between them. On a 300-pixel-wide page with the default 75-pixel button width, the
    ''' text box gets 300 - 6 - 45 - 75 = 174 pixels.
    ''' </summary>
    Friend WithEvents pnlXPath As System.Windows.Forms.Panel
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataSchemaDiagram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramPrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramZoomInStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramZoomOutStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Docked at the top, 30 pixels high, with one column and two rows. Row 1 is a fixed 2 pixels
    ''' for lblHR, and row 0, at 100 percent, gets the other 28 for TitleBar1.
    ''' </summary>
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents ShowDataJSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Nothing until assigned. The form implements IMRUClient from the same MIROVAN.UtilityLibrary
    ''' namespace, and the File menu holds the mnuFileRecent item captioned Recent.
    ''' </summary>
    Private MRUFileManager As MIROVAN.UtilityLibrary.MRUFileManager

    ''' <summary>
    ''' Until assigned this is Nothing, not an empty string. String.IsNullOrEmpty treats both alike,
    ''' and VB string comparison with = "" also counts Nothing as equal to "".
    ''' </summary>
    Private strActiveFile As String
    ''' <summary>
    ''' Like the other Boolean fields of this form, this starts False until assigned.
    ''' </summary>
    Private bIsLicensedUser As Boolean

    Private bOpenLastProject As Boolean

    Private bLargeIcon As Boolean
    Private bShowLineNumbers As Boolean

    ''' <summary>
    ''' As fields rather than locals, these three keep their values between calls for as long as
    ''' this form instance lives, and each starts as Nothing.
    ''' </summary>
    Private strFindText As String
    Private strReplaceText As String
    Private strSearchOptions As String

    Private bConfirmDelete As Boolean


#Region " Printing "

    ''' <summary>
    ''' Nothing until assigned. A PrintDocument created with New gets its own PrinterSettings, which
    ''' start out set to the system's default printer.
    ''' </summary>
    Private _printDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' PrinterSettings is a class, so assigning this same instance to a PrintDocument or dialog
    ''' shares one object, and a change made through any of them shows in all.
    ''' </summary>
    Private _printerSettings As System.Drawing.Printing.PrinterSettings

    ''' <summary>
    ''' These three flags start False, so until something sets them the form reads as not opened,
    ''' not loaded and not opening.
    ''' </summary>
    Private m_bIsOpened As Boolean
    Private m_bIsLoaded As Boolean
    Private m_bIsOpening As Boolean
    Private m_strSchemaPath As String

#End Region

#Region " Selection Manager "

#End Region

#Region " Command Completion "

    ''' <summary>
    ''' Through Imports System.Xml.Schema this is System.Xml.Schema.XmlSchema, a different type from
    ''' m_schema, which is XSDDiagram.Schema.
    ''' </summary>
    Private schema As XmlSchema
    ''' <summary>
    ''' An array field declared without bounds is Nothing until assigned, so reading Length needs a
    ''' Nothing check first. An assigned array of length 0 is a separate, valid state.
    ''' </summary>
    Private rootElements() As XmlQualifiedName

#End Region

#Region " XQuery Engine "

    ''' <summary>
    ''' In Saxon, compilers and document builders are created from a Processor, and a compiled query
    ''' can only run against nodes built under the same configuration. So m_queryCompiler and any
    ''' document held in m_dataSet need to come from this one instance.
    ''' </summary>
    Private m_queryDataNavigator As Processor
    ''' <summary>
    ''' Compile turns query text into an XQueryExecutable, which can be loaded many times; each Load
    ''' gives an XQueryEvaluator for one run.
    ''' </summary>
    Private m_queryCompiler As XQueryCompiler
    Private m_querySource As MIROVAN.DataAssetEngine.DataQueryProject

#End Region

#Region " Diagram "

    ''' <summary>
    ''' An XdmItem holds exactly one item, unlike the XdmValue below, which can hold zero, one or
    ''' many.
    ''' </summary>
    Private m_schemaNodeToHighlight As XdmItem
    ''' <summary>
    ''' This can be Nothing or an empty sequence, and code reading it has to handle both.
    ''' </summary>
    Private m_allowedLocations As XdmValue
    ''' <summary>
    ''' Until assigned this is 0, and code reading it cannot tell that apart from an assigned 0.
    ''' </summary>
    Private m_maxZoomFactor As Integer
    Private m_diagram As Diagram
    ''' <summary>
    ''' Fully qualified because Imports System.Xml makes the bare name Schema resolve to the
    ''' System.Xml.Schema namespace, which would clash with this type.
    ''' </summary>
    Private m_schema As XSDDiagram.Schema
    Private m_printer As DiagramPrinter
    ''' <summary>
    ''' Rectangle is a structure, so this is never Nothing. Until assigned it is the empty rectangle
    ''' at 0,0 with width and height 0, and assigning it copies the four values instead of sharing
    ''' them.
    ''' </summary>
    Private m_diagramBounds As System.Drawing.Rectangle
    Private m_gdiRenderer As DiagramGdiRenderer
    ''' <summary>
    ''' Typed as the interface, so any IDictionary implementation can be stored here. Its indexer
    ''' throws KeyNotFoundException for a missing key, while TryGetValue just returns False.
    ''' </summary>
    Private m_xsdObjects As System.Collections.Generic.IDictionary(Of String, XSDObject)
    Private m_curFocusedItem As DiagramItem

    ''' <summary>
    ''' This is Nothing until a StringBuilder is created. A reused builder keeps its earlier text
    ''' unless it is cleared first, for example by setting Length to 0.
    ''' </summary>
    Private m_xmlPretty As StringBuilder

#End Region

#Region " Properties "

    Private m_schemaText As String
    ''' <summary>
    ''' An enum field starts at its zero value until assigned, whether or not the enum names a
    ''' member with that value.
    ''' </summary>
    Private m_dataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
    ''' <summary>
    ''' Declared As Object, so the actual type is only known at run time. A cast to the wrong type
    ''' fails with InvalidCastException where the value is used, not where it is assigned.
    ''' </summary>
    Private m_dataSource As Object
    Private m_connectionString As String

#End Region

#Region " Query Text "

    ''' <summary>
    ''' Strings are immutable, so copying one of these three fields into another shares the text,
    ''' but later assigning a new string to either field never changes the other.
    ''' </summary>
    Private m_queryText As String
    Private m_commandText As String
    Private m_resultText As String

#End Region

#Region " DataSet "

    ''' <summary>
    ''' Nothing and an XdmValue with Count 0 are different states, so an empty sequence still needs
    ''' its own check after the Nothing check.
    ''' </summary>
    Private m_dataSet As XdmValue

#End Region

#Region " DataTable "

    Private m_selectedTableName As String
    ''' <summary>
    ''' Its type does not tie it to m_dataSet, so it reads True or False only as code sets it,
    ''' whatever m_dataSet currently holds.
    ''' </summary>
    Private m_hasResults As Boolean
    Private m_filterText As String
    Private m_isFiltered As Boolean

#End Region

#Region " DataNamespace "

    Private m_dataNamespace As MIROVAN.DataEngine.Core.DataNamespace

#End Region

#Region " QueryList "

    ''' <summary>
    ''' Both lists are Nothing until created. List(Of T) does not allow a write on one thread while
    ''' another thread reads, which matters if BackgroundWorker1's DoWork touches these lists.
    ''' </summary>
    Private m_queryLists As List(Of MIROVAN.DataAssetEngine.QueryList)
    Private m_tempQueryLists As List(Of MIROVAN.UtilityLibrary.MyList)

#End Region

#Region " Data Processing "

    Private m_dataProcessor As MIROVAN.DataAssetEngine.DataProcessing
    Private m_bQueryReplace As Boolean

#End Region

End Class
