Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports ADGV
Imports MIROVAN.Common
Imports MIROVAN.DataEngine
Imports MIROVAN.Data
Imports MIROVAN.Data.Integration
Imports MIROVAN.Data.Licensing
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.EnhControls
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.XmlEditor

<System.ComponentModel.LicenseProvider(GetType(AppLicenseProvider))>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class XMLExplorerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

#Region " Controls "

    ''' <summary>
    ''' Container for components that are not controls, such as timers, image lists and dialogs.
    ''' Disposing the container disposes everything added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewHideStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_12 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.StatusBarStrip = New System.Windows.Forms.StatusStrip()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.pnlStatus = New System.Windows.Forms.Panel()
        Me.lblDataFilter = New System.Windows.Forms.Label()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._btnProperties = New System.Windows.Forms.ToolStripButton()
        Me.ExportToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FilterToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataExportToolStripButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXLSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveJSonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenCloseToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNewOpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._mnuTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyFilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTreeSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshTreeContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreeContextMenuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOpenDataSource = New System.Windows.Forms.ToolStripButton()
        Me.btnCloseDataSource = New System.Windows.Forms.ToolStripButton()
        Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpenDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileCloseDataSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.imlDataTree = New System.Windows.Forms.ImageList(Me.components)
        Me.XMLDataTreeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyDataTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpandXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollapseXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseAllXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyNodeXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewDataTreeSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.XPathNavBar = New MIROVAN.EnhControls.XPathNavBar()
        Me.OpenDataTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenXQueryTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DiagramOpenXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataNamespace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlXPath = New System.Windows.Forms.Panel()
        Me.btnCopyXPath = New System.Windows.Forms.Button()
        Me.txtXPath = New System.Windows.Forms.TextBox()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.mnuViewSchemaSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewDataXSDDiagrams = New System.Windows.Forms.ToolStripMenuItem()
        Me.expandOneLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramPrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveDataTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXQueryTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomInStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagramZoomOutStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDataXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDataXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.tabView = New System.Windows.Forms.TabControl()
        Me.tabTree = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.XmlDataTree = New MIROVAN.EnhControls.XMLTreeView()
        Me.trvSchema = New System.Windows.Forms.TreeView()
        Me.tabDiagram = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.XsdDiagramCtl = New XSDDiagramCtl()
        Me.XmlEditor = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.columnToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lineToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateTimeToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSymbolToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.JSonToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutCopyToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoRedoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.JSonToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ValidateToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidateToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatValidate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditUndoSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertJsonToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportJSon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemJSonConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.TextCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentLengthStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GUIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportXLSX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me._lblStatus = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.MainMenu1.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me._mnuTree.SuspendLayout()
        Me.XMLDataTreeContextMenuStrip.SuspendLayout()
        Me.DiagramContextMenuStrip.SuspendLayout()
        Me.pnlXPath.SuspendLayout()
        Me.tlpTitleBar.SuspendLayout()
        Me.tabView.SuspendLayout()
        Me.tabTree.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabDiagram.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TextContextMenuStrip.SuspendLayout()
        Me.pnlOKCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuFormat, Me.mnuInsert, Me.mnuToolsMain, Me.mnuHelp})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.OpenCloseToolStripSeparator, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.ConnectToolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.FileNewOpenToolStripSeparator, Me.mnuDataExport, Me.mnuDataExportSeparator, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePrintPreview, Me.ToolStripSeparator3, Me.mnuFileProperties, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me.ToolStripSeparator7, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewDataXML, Me.mnuViewDataXSD, Me.mnuViewDataXSDDiagrams, Me.mnuViewSchemaSeparator, Me.mnuViewHideStatusBar, Me.mnuViewDataTreeSeparator, Me.mnuViewRefresh, Me._mnuView_12})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "View"
        '
        'mnuViewHideStatusBar
        '
        Me.mnuViewHideStatusBar.Name = "mnuViewHideStatusBar"
        Me.mnuViewHideStatusBar.Text = "Hide Status Bar"
        Me.mnuViewHideStatusBar.CheckOnClick = True
        '
        '_mnuView_12
        '
        Me._mnuView_12.Name = "_mnuView_12"
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Text = "Refresh"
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
        'StatusBarStrip
        '
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.lineToolStripStatusLabel, Me.columnToolStripStatusLabel, Me.DocumentLengthStatusLabel})
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'PageSetupDialog1
        '
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.lblDataFilter)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Height = 24
        '
        'lblDataFilter
        '
        Me.lblDataFilter.Name = "lblDataFilter"
        Me.lblDataFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDataFilter.Text = "Data Filter"
        Me.lblDataFilter.AutoSize = True
        Me.lblDataFilter.AutoSize = False
        Me.lblDataFilter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Text = "Page Setup"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "Print"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Text = "Print Preview"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnOpenDataSource, Me.btnCloseDataSource, Me.ConnectionToolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.DeleteToolStripButton, Me.CutCopyToolStripSeparator, Me.UndoToolStripButton, Me.RedoToolStripButton, Me.UndoRedoToolStripSeparator, Me.DateTimeToolStripButton, Me.InsertSymbolToolStripButton, Me.FormatToolStripButton, Me.FormatToolStripSeparator, Me.JSonToolStripButton, Me.JSonToolStripSeparator, Me.ValidateToolStripButton, Me.ValidateToolStripSeparator, Me.FindToolStripButton, Me.FilterToolStripSeparator, Me.DataExportToolStripButton, Me.ExportToolStripSeparator, Me.RefreshToolStripButton, Me._btnProperties, Me.PropertiesToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.ExitToolStripButton})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip.ImageList = Me.imlSmall
        '
        'PropertiesToolStripSeparator
        '
        Me.PropertiesToolStripSeparator.Name = "PropertiesToolStripSeparator"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        Me.RefreshToolStripButton.Text = "Refresh"
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        '_btnProperties
        '
        Me._btnProperties.Name = "_btnProperties"
        Me._btnProperties.Text = "Properties"
        Me._btnProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ExportToolStripSeparator
        '
        Me.ExportToolStripSeparator.Name = "ExportToolStripSeparator"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'FilterToolStripSeparator
        '
        Me.FilterToolStripSeparator.Name = "FilterToolStripSeparator"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Text = "Exit"
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'PrintToolStripSeparator
        '
        Me.PrintToolStripSeparator.Name = "PrintToolStripSeparator"
        '
        'imlSmall
        '
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'mnuFileProperties
        '
        Me.mnuFileProperties.Name = "mnuFileProperties"
        Me.mnuFileProperties.Text = "Properties"
        '
        'DataExportToolStripButton
        '
        Me.DataExportToolStripButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveXMLToolStripMenuItem, Me.SaveCSVToolStripMenuItem, Me.SaveXLSToolStripMenuItem, Me.SaveJSonToolStripMenuItem})
        Me.DataExportToolStripButton.Name = "DataExportToolStripButton"
        Me.DataExportToolStripButton.Text = "Export"
        Me.DataExportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SaveXMLToolStripMenuItem
        '
        Me.SaveXMLToolStripMenuItem.Name = "SaveXMLToolStripMenuItem"
        Me.SaveXMLToolStripMenuItem.Text = "Save XML"
        '
        'SaveCSVToolStripMenuItem
        '
        Me.SaveCSVToolStripMenuItem.Name = "SaveCSVToolStripMenuItem"
        Me.SaveCSVToolStripMenuItem.Text = "Save CSV"
        '
        'SaveXLSToolStripMenuItem
        '
        Me.SaveXLSToolStripMenuItem.Name = "SaveXLSToolStripMenuItem"
        Me.SaveXLSToolStripMenuItem.Text = "Save XLS"
        '
        'SaveJSonToolStripMenuItem
        '
        Me.SaveJSonToolStripMenuItem.Name = "SaveJSonToolStripMenuItem"
        Me.SaveJSonToolStripMenuItem.Text = "Save JSon"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Text = "Close"
        '
        'OpenCloseToolStripSeparator
        '
        Me.OpenCloseToolStripSeparator.Name = "OpenCloseToolStripSeparator"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "Save"
        '
        'FileNewOpenToolStripSeparator
        '
        Me.FileNewOpenToolStripSeparator.Name = "FileNewOpenToolStripSeparator"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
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
        'SaveToolStripSeparator
        '
        Me.SaveToolStripSeparator.Name = "SaveToolStripSeparator"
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
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Text = "Save As"
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        Me.FileNameStatusLabel.Text = "File Name"
        '
        '_mnuTree
        '
        Me._mnuTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyFilterTreeViewContextMenu, Me.CopyTreeSelectedToolStripMenuItem, Me.ToolStripSeparator5, Me.FilterTreeViewContextMenu, Me.ClearFilterTreeViewContextMenu, Me.ToolStripSeparator11, Me.RefreshTreeContextMenu, Me.ToolStripSeparator34, Me.TreeContextMenuProperties, Me.ToolStripSeparator6, Me.CancelToolStripMenuItem1})
        Me._mnuTree.Name = "_mnuTree"
        '
        'CopyFilterTreeViewContextMenu
        '
        Me.CopyFilterTreeViewContextMenu.Name = "CopyFilterTreeViewContextMenu"
        Me.CopyFilterTreeViewContextMenu.Text = "Copy Filter"
        '
        'CopyTreeSelectedToolStripMenuItem
        '
        Me.CopyTreeSelectedToolStripMenuItem.Name = "CopyTreeSelectedToolStripMenuItem"
        Me.CopyTreeSelectedToolStripMenuItem.Text = "Copy Tree Selected"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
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
        'TreeContextMenuProperties
        '
        Me.TreeContextMenuProperties.Name = "TreeContextMenuProperties"
        Me.TreeContextMenuProperties.Text = "Tree Context Menu Properties"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'CancelToolStripMenuItem1
        '
        Me.CancelToolStripMenuItem1.Name = "CancelToolStripMenuItem1"
        Me.CancelToolStripMenuItem1.Text = "Cancel"
        '
        'btnOpenDataSource
        '
        Me.btnOpenDataSource.Name = "btnOpenDataSource"
        Me.btnOpenDataSource.Text = "Open Data Source"
        Me.btnOpenDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'btnCloseDataSource
        '
        Me.btnCloseDataSource.Name = "btnCloseDataSource"
        Me.btnCloseDataSource.Text = "Close Data Source"
        Me.btnCloseDataSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ConnectionToolStripSeparator
        '
        Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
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
        'ConnectToolStripSeparator
        '
        Me.ConnectToolStripSeparator.Name = "ConnectToolStripSeparator"
        '
        'FilterTreeViewContextMenu
        '
        Me.FilterTreeViewContextMenu.Name = "FilterTreeViewContextMenu"
        Me.FilterTreeViewContextMenu.Text = "Filter"
        '
        'ClearFilterTreeViewContextMenu
        '
        Me.ClearFilterTreeViewContextMenu.Name = "ClearFilterTreeViewContextMenu"
        Me.ClearFilterTreeViewContextMenu.Text = "Clear Filter"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'imlDataTree
        '
        '
        'XMLDataTreeContextMenuStrip
        '
        Me.XMLDataTreeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyDataTreeViewContextMenu, Me.CopyXPathToolStripMenuItem, Me.CopySelectedTextToolStripMenuItem, Me.CopyNodeXMLToolStripMenuItem, Me.ToolStripSeparator49, Me.FindXMLTreeViewContextMenu, Me.ToolStripSeparator50, Me.ExpandXMLTreeViewContextMenu, Me.ExpandAllXMLTreeViewContextMenu, Me.ToolStripSeparator51, Me.CollapseXMLTreeViewContextMenu, Me.CollapseAllXMLTreeViewContextMenu, Me.ToolStripSeparator52, Me.OpenTreeViewContextMenu, Me.ToolStripSeparator12, Me.SaveTreeViewContextMenu, Me.ToolStripSeparator36, Me.PrintXMLTreeViewContextMenu, Me.PrintPreviewXMLTreeViewContextMenu, Me.ToolStripSeparator53, Me.RefreshXMLTreeViewContextMenu, Me.ToolStripSeparator9, Me.ToolStripMenuItem2})
        Me.XMLDataTreeContextMenuStrip.Name = "XMLDataTreeContextMenuStrip"
        '
        'CopyDataTreeViewContextMenu
        '
        Me.CopyDataTreeViewContextMenu.Name = "CopyDataTreeViewContextMenu"
        Me.CopyDataTreeViewContextMenu.Text = "Copy Data"
        '
        'CopyXPathToolStripMenuItem
        '
        Me.CopyXPathToolStripMenuItem.Name = "CopyXPathToolStripMenuItem"
        Me.CopyXPathToolStripMenuItem.Text = "Copy XPath"
        '
        'CopySelectedTextToolStripMenuItem
        '
        Me.CopySelectedTextToolStripMenuItem.Name = "CopySelectedTextToolStripMenuItem"
        Me.CopySelectedTextToolStripMenuItem.Text = "Copy Selected Text"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        '
        'FindXMLTreeViewContextMenu
        '
        Me.FindXMLTreeViewContextMenu.Name = "FindXMLTreeViewContextMenu"
        Me.FindXMLTreeViewContextMenu.Text = "Find XML"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        '
        'ExpandXMLTreeViewContextMenu
        '
        Me.ExpandXMLTreeViewContextMenu.Name = "ExpandXMLTreeViewContextMenu"
        Me.ExpandXMLTreeViewContextMenu.Text = "Expand XML"
        '
        'ExpandAllXMLTreeViewContextMenu
        '
        Me.ExpandAllXMLTreeViewContextMenu.Name = "ExpandAllXMLTreeViewContextMenu"
        Me.ExpandAllXMLTreeViewContextMenu.Text = "Expand All XML"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        '
        'CollapseXMLTreeViewContextMenu
        '
        Me.CollapseXMLTreeViewContextMenu.Name = "CollapseXMLTreeViewContextMenu"
        Me.CollapseXMLTreeViewContextMenu.Text = "Collapse XML"
        '
        'CollapseAllXMLTreeViewContextMenu
        '
        Me.CollapseAllXMLTreeViewContextMenu.Name = "CollapseAllXMLTreeViewContextMenu"
        Me.CollapseAllXMLTreeViewContextMenu.Text = "Collapse All XML"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        '
        'RefreshXMLTreeViewContextMenu
        '
        Me.RefreshXMLTreeViewContextMenu.Name = "RefreshXMLTreeViewContextMenu"
        Me.RefreshXMLTreeViewContextMenu.Text = "Refresh XML"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Cancel"
        '
        'CopyNodeXMLToolStripMenuItem
        '
        Me.CopyNodeXMLToolStripMenuItem.Name = "CopyNodeXMLToolStripMenuItem"
        Me.CopyNodeXMLToolStripMenuItem.Text = "Copy Node XML"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'mnuViewDataTreeSeparator
        '
        Me.mnuViewDataTreeSeparator.Name = "mnuViewDataTreeSeparator"
        '
        'XPathNavBar
        '
        Me.XPathNavBar.Name = "XPathNavBar"
        Me.XPathNavBar.Dock = System.Windows.Forms.DockStyle.Top
        '
        'OpenDataTreeViewContextMenu
        '
        Me.OpenDataTreeViewContextMenu.Name = "OpenDataTreeViewContextMenu"
        Me.OpenDataTreeViewContextMenu.Text = "Open Data"
        '
        'OpenXMLTreeViewContextMenu
        '
        Me.OpenXMLTreeViewContextMenu.Name = "OpenXMLTreeViewContextMenu"
        Me.OpenXMLTreeViewContextMenu.Text = "Open XML"
        '
        'OpenXQueryTreeViewContextMenu
        '
        Me.OpenXQueryTreeViewContextMenu.Name = "OpenXQueryTreeViewContextMenu"
        Me.OpenXQueryTreeViewContextMenu.Text = "Open XQuery"
        '
        'mnuViewDataXML
        '
        Me.mnuViewDataXML.Name = "mnuViewDataXML"
        Me.mnuViewDataXML.Text = "Data XML"
        '
        'DiagramContextMenuStrip
        '
        Me.DiagramContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagramOpenXSDToolStripMenuItem, Me.ToolStripSeparator2, Me.DiagramExpandToolStripMenuItem, Me.expandOneLevelToolStripMenuItem, Me.DiagramZoomInStripMenuItem, Me.DiagramZoomOutStripMenuItem, Me.toolStripMenuItem3, Me.ToolStripMenuItem1, Me.saveDiagramToolStripMenuItem, Me.ToolStripSeparator22, Me.DiagramPrintToolStripMenuItem, Me.DiagramPrintPreviewToolStripMenuItem, Me.ToolStripSeparator1, Me.DiagramFindToolStripMenuItem, Me.ToolStripSeparator4, Me.DiagramRefreshToolStripMenuItem, Me.ToolStripSeparator13, Me.DiagramCancelToolStripMenuItem})
        Me.DiagramContextMenuStrip.Name = "DiagramContextMenuStrip"
        '
        'DiagramOpenXSDToolStripMenuItem
        '
        Me.DiagramOpenXSDToolStripMenuItem.Name = "DiagramOpenXSDToolStripMenuItem"
        Me.DiagramOpenXSDToolStripMenuItem.Text = "Open XSD"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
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
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemXMLEditor, Me.ToolsItemXQueryDesigner, Me.ToolsItemDataNamespace, Me.ConvertJsonToolStripSeparator, Me.ToolsItemJSonConvert})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Text = "Tools"
        '
        'ToolsItemXMLEditor
        '
        Me.ToolsItemXMLEditor.Name = "ToolsItemXMLEditor"
        Me.ToolsItemXMLEditor.Text = "XML Editor"
        '
        'mnuDataExportSeparator
        '
        Me.mnuDataExportSeparator.Name = "mnuDataExportSeparator"
        '
        'ToolsItemDataNamespace
        '
        Me.ToolsItemDataNamespace.Name = "ToolsItemDataNamespace"
        Me.ToolsItemDataNamespace.Text = "Data Namespace"
        '
        'ToolsItemXQueryDesigner
        '
        Me.ToolsItemXQueryDesigner.Name = "ToolsItemXQueryDesigner"
        Me.ToolsItemXQueryDesigner.Text = "XQuery Designer"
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
        'mnuViewSchemaSeparator
        '
        Me.mnuViewSchemaSeparator.Name = "mnuViewSchemaSeparator"
        '
        'mnuViewDataXSDDiagrams
        '
        Me.mnuViewDataXSDDiagrams.Name = "mnuViewDataXSDDiagrams"
        Me.mnuViewDataXSDDiagrams.Text = "Data XSD Diagrams"
        '
        'expandOneLevelToolStripMenuItem
        '
        Me.expandOneLevelToolStripMenuItem.Name = "expandOneLevelToolStripMenuItem"
        Me.expandOneLevelToolStripMenuItem.Text = "Expand One Level"
        '
        'saveDiagramToolStripMenuItem
        '
        Me.saveDiagramToolStripMenuItem.Name = "saveDiagramToolStripMenuItem"
        Me.saveDiagramToolStripMenuItem.Text = "Save Diagram"
        '
        'mnuViewDataXSD
        '
        Me.mnuViewDataXSD.Name = "mnuViewDataXSD"
        Me.mnuViewDataXSD.Text = "Data XSD"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Copy XPath"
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
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'DiagramFindToolStripMenuItem
        '
        Me.DiagramFindToolStripMenuItem.Name = "DiagramFindToolStripMenuItem"
        Me.DiagramFindToolStripMenuItem.Text = "Find"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'DiagramRefreshToolStripMenuItem
        '
        Me.DiagramRefreshToolStripMenuItem.Name = "DiagramRefreshToolStripMenuItem"
        Me.DiagramRefreshToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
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
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'SaveDataTreeViewContextMenu
        '
        Me.SaveDataTreeViewContextMenu.Name = "SaveDataTreeViewContextMenu"
        Me.SaveDataTreeViewContextMenu.Text = "Save Data"
        '
        'SaveXQueryTreeViewContextMenu
        '
        Me.SaveXQueryTreeViewContextMenu.Name = "SaveXQueryTreeViewContextMenu"
        Me.SaveXQueryTreeViewContextMenu.Text = "Save XQuery"
        '
        'SaveXMLTreeViewContextMenu
        '
        Me.SaveXMLTreeViewContextMenu.Name = "SaveXMLTreeViewContextMenu"
        Me.SaveXMLTreeViewContextMenu.Text = "Save XML"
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
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'OpenTreeViewContextMenu
        '
        Me.OpenTreeViewContextMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDataTreeViewContextMenu, Me.OpenXMLTreeViewContextMenu, Me.OpenXQueryTreeViewContextMenu, Me.OpenDataXMLTreeViewContextMenu})
        Me.OpenTreeViewContextMenu.Name = "OpenTreeViewContextMenu"
        Me.OpenTreeViewContextMenu.Text = "Open"
        '
        'OpenDataXMLTreeViewContextMenu
        '
        Me.OpenDataXMLTreeViewContextMenu.Name = "OpenDataXMLTreeViewContextMenu"
        Me.OpenDataXMLTreeViewContextMenu.Text = "Open Data XML"
        '
        'SaveTreeViewContextMenu
        '
        Me.SaveTreeViewContextMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveDataTreeViewContextMenu, Me.SaveXMLTreeViewContextMenu, Me.SaveXQueryTreeViewContextMenu, Me.SaveDataXMLTreeViewContextMenu})
        Me.SaveTreeViewContextMenu.Name = "SaveTreeViewContextMenu"
        Me.SaveTreeViewContextMenu.Text = "Save"
        '
        'SaveDataXMLTreeViewContextMenu
        '
        Me.SaveDataXMLTreeViewContextMenu.Name = "SaveDataXMLTreeViewContextMenu"
        Me.SaveDataXMLTreeViewContextMenu.Text = "Save Data XML"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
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
        Me.TitleBar1.Text = "XML Explorer"
        '
        'tabView
        '
        Me.tabView.Controls.Add(Me.tabTree)
        Me.tabView.Controls.Add(Me.tabDiagram)
        Me.tabView.Name = "tabView"
        Me.tabView.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabTree
        '
        Me.tabTree.Controls.Add(Me.SplitContainer1)
        Me.tabTree.Controls.Add(Me.XPathNavBar)
        Me.tabTree.Controls.Add(Me.pnlXPath)
        Me.tabTree.Name = "tabTree"
        Me.tabTree.Text = "Tree"
        Me.tabTree.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.XmlDataTree)
        Me.SplitContainer1.Panel2.Controls.Add(Me.XmlEditor)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Size = New System.Drawing.Size(940, 480)
        Me.SplitContainer1.SplitterDistance = 320
        '
        'XmlDataTree
        '
        Me.XmlDataTree.Name = "XmlDataTree"
        Me.XmlDataTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataTree.ContextMenuStrip = Me.XMLDataTreeContextMenuStrip
        Me.XmlDataTree.ImageList = Me.imlDataTree
        '
        'trvSchema
        '
        Me.trvSchema.Name = "trvSchema"
        Me.trvSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSchema.ContextMenuStrip = Me._mnuTree
        '
        'tabDiagram
        '
        Me.tabDiagram.Controls.Add(Me.TableLayoutPanel2)
        Me.tabDiagram.Name = "tabDiagram"
        Me.tabDiagram.Text = "Diagram"
        Me.tabDiagram.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.trvSchema)
        Me.TableLayoutPanel2.Controls.Add(Me.XsdDiagramCtl)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'XsdDiagramCtl
        '
        Me.XsdDiagramCtl.Name = "XsdDiagramCtl"
        Me.XsdDiagramCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XsdDiagramCtl.ContextMenuStrip = Me.DiagramContextMenuStrip
        '
        'XmlEditor
        '
        Me.XmlEditor.Name = "XmlEditor"
        Me.XmlEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlEditor.ContextMenuStrip = Me.TextContextMenuStrip
        '
        'columnToolStripStatusLabel
        '
        Me.columnToolStripStatusLabel.Name = "columnToolStripStatusLabel"
        Me.columnToolStripStatusLabel.Text = "Column"
        '
        'lineToolStripStatusLabel
        '
        Me.lineToolStripStatusLabel.Name = "lineToolStripStatusLabel"
        Me.lineToolStripStatusLabel.Text = "Line"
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
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Text = "Delete"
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
        'DateTimeToolStripButton
        '
        Me.DateTimeToolStripButton.Name = "DateTimeToolStripButton"
        Me.DateTimeToolStripButton.Text = "Date"
        '
        'InsertSymbolToolStripButton
        '
        Me.InsertSymbolToolStripButton.Name = "InsertSymbolToolStripButton"
        Me.InsertSymbolToolStripButton.Text = "Symbol"
        '
        'FormatToolStripButton
        '
        Me.FormatToolStripButton.Name = "FormatToolStripButton"
        Me.FormatToolStripButton.Text = "Format"
        '
        'JSonToolStripButton
        '
        Me.JSonToolStripButton.Name = "JSonToolStripButton"
        Me.JSonToolStripButton.Text = "JSon"
        '
        'FindToolStripButton
        '
        Me.FindToolStripButton.Name = "FindToolStripButton"
        Me.FindToolStripButton.Text = "Find"
        '
        'CutCopyToolStripSeparator
        '
        Me.CutCopyToolStripSeparator.Name = "CutCopyToolStripSeparator"
        '
        'UndoRedoToolStripSeparator
        '
        Me.UndoRedoToolStripSeparator.Name = "UndoRedoToolStripSeparator"
        '
        'FormatToolStripSeparator
        '
        Me.FormatToolStripSeparator.Name = "FormatToolStripSeparator"
        '
        'JSonToolStripSeparator
        '
        Me.JSonToolStripSeparator.Name = "JSonToolStripSeparator"
        '
        'ValidateToolStripButton
        '
        Me.ValidateToolStripButton.Name = "ValidateToolStripButton"
        Me.ValidateToolStripButton.Text = "Validate"
        '
        'ValidateToolStripSeparator
        '
        Me.ValidateToolStripSeparator.Name = "ValidateToolStripSeparator"
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatText, Me.mnuFormatDocument, Me.mnuFormatValidate})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Text = "Format"
        '
        'mnuFormatText
        '
        Me.mnuFormatText.Name = "mnuFormatText"
        Me.mnuFormatText.Text = "Text"
        '
        'mnuFormatDocument
        '
        Me.mnuFormatDocument.Name = "mnuFormatDocument"
        Me.mnuFormatDocument.Text = "Document"
        '
        'mnuFormatValidate
        '
        Me.mnuFormatValidate.Name = "mnuFormatValidate"
        Me.mnuFormatValidate.Text = "Validate"
        '
        'mnuInsert
        '
        Me.mnuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateToolStripMenuItem, Me.SymbolToolStripMenuItem, Me.GUIDToolStripMenuItem})
        Me.mnuInsert.Name = "mnuInsert"
        Me.mnuInsert.Text = "Insert"
        '
        'DateToolStripMenuItem
        '
        Me.DateToolStripMenuItem.Name = "DateToolStripMenuItem"
        Me.DateToolStripMenuItem.Text = "Date and Time"
        '
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Text = "Symbol"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditUndoSeperator, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me._mnuEditItem_3, Me.mnuEditSelectAll, Me._mnuEditItem_5, Me.mnuEditFind, Me.mnuEditReplace})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "Edit"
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
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.Text = "Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.Text = "Paste"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.Text = "Delete"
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
        'mnuEditReplace
        '
        Me.mnuEditReplace.Name = "mnuEditReplace"
        Me.mnuEditReplace.Text = "Replace"
        '
        'ConvertJsonToolStripSeparator
        '
        Me.ConvertJsonToolStripSeparator.Name = "ConvertJsonToolStripSeparator"
        '
        'mnuDataExport
        '
        Me.mnuDataExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataExportXML, Me.mnuDataExportCSV, Me.mnuDataExportXLSX, Me.mnuDataExportJSon})
        Me.mnuDataExport.Name = "mnuDataExport"
        Me.mnuDataExport.Text = "Data Export"
        '
        'mnuDataExportXML
        '
        Me.mnuDataExportXML.Name = "mnuDataExportXML"
        Me.mnuDataExportXML.Text = "XML"
        '
        'mnuDataExportJSon
        '
        Me.mnuDataExportJSon.Name = "mnuDataExportJSon"
        Me.mnuDataExportJSon.Text = "JSon"
        '
        'ToolsItemJSonConvert
        '
        Me.ToolsItemJSonConvert.Name = "ToolsItemJSonConvert"
        Me.ToolsItemJSonConvert.Text = "JSon Convert"
        '
        'Timer1
        '
        '
        'TextContextMenuStrip
        '
        Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.UndoToolStripSeparator, Me.TextCutToolStripMenuItem, Me.TextCopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator16, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator14, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.ToolStripSeparator17, Me.TextSaveToolStripMenuItem, Me.ToolStripSeparator15, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator18, Me.ToolStripSeparator19, Me.CancelToolStripMenuItem})
        Me.TextContextMenuStrip.Name = "TextContextMenuStrip"
        '
        'TextSaveToolStripMenuItem
        '
        Me.TextSaveToolStripMenuItem.Name = "TextSaveToolStripMenuItem"
        Me.TextSaveToolStripMenuItem.Text = "Save"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Text = "Redo"
        '
        'UndoToolStripSeparator
        '
        Me.UndoToolStripSeparator.Name = "UndoToolStripSeparator"
        '
        'TextCutToolStripMenuItem
        '
        Me.TextCutToolStripMenuItem.Name = "TextCutToolStripMenuItem"
        Me.TextCutToolStripMenuItem.Text = "Cut"
        '
        'TextCopyToolStripMenuItem
        '
        Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
        Me.TextCopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'TextSelectToolStripMenuItem
        '
        Me.TextSelectToolStripMenuItem.Name = "TextSelectToolStripMenuItem"
        Me.TextSelectToolStripMenuItem.Text = "Select"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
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
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'DocumentLengthStatusLabel
        '
        Me.DocumentLengthStatusLabel.Name = "DocumentLengthStatusLabel"
        Me.DocumentLengthStatusLabel.Text = "Document Length"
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
        'Timer2
        '
        '
        'GUIDToolStripMenuItem
        '
        Me.GUIDToolStripMenuItem.Name = "GUIDToolStripMenuItem"
        Me.GUIDToolStripMenuItem.Text = "GUID"
        '
        'mnuDataExportCSV
        '
        Me.mnuDataExportCSV.Name = "mnuDataExportCSV"
        Me.mnuDataExportCSV.Text = "CSV"
        '
        'mnuDataExportXLSX
        '
        Me.mnuDataExportXLSX.Name = "mnuDataExportXLSX"
        Me.mnuDataExportXLSX.Text = "XLSX"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Text = "Find..."
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Text = "Replace..."
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me._lblStatus)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Height = 32
        Me.pnlOKCancel.Padding = New System.Windows.Forms.Padding(3)
        '
        '_lblStatus
        '
        Me._lblStatus.Name = "_lblStatus"
        Me._lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblStatus.AutoSize = True
        Me._lblStatus.AutoSize = False
        Me._lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblStatus.Text = ""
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
        Me.tabTree.Location = New System.Drawing.Point(6, 6)
        Me.tabTree.Size = New System.Drawing.Size(200, 100)
        Me.tabDiagram.Location = New System.Drawing.Point(212, 6)
        Me.tabDiagram.Size = New System.Drawing.Size(200, 100)
        '
        'Form
        '
        Me.ClientSize = New System.Drawing.Size(950, 650)
        Me.Controls.Add(Me.tabView)
        Me.Controls.Add(Me.tlpTitleBar)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "XMLExplorerForm"
        Me.Text = "XML Explorer"
        Me.pnlOKCancel.ResumeLayout(False)
        Me.TextContextMenuStrip.ResumeLayout(False)
        Me.TextContextMenuStrip.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tabDiagram.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabTree.ResumeLayout(False)
        Me.tabView.ResumeLayout(False)
        Me.tlpTitleBar.ResumeLayout(False)
        Me.pnlXPath.ResumeLayout(False)
        Me.DiagramContextMenuStrip.ResumeLayout(False)
        Me.DiagramContextMenuStrip.PerformLayout()
        Me.XMLDataTreeContextMenuStrip.ResumeLayout(False)
        Me.XMLDataTreeContextMenuStrip.PerformLayout()
        Me._mnuTree.ResumeLayout(False)
        Me._mnuTree.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' These controls are declared WithEvents and bound to handlers by Handles clauses that name
    ''' the field. Renaming a field here breaks every Handles clause that still uses the old name,
    ''' at compile time.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Its drop-down order comes from the AddRange call in InitializeComponent, not from the order
    ''' of these declarations. The order is New, Open, Close, the data source pair, Save, Save As,
    ''' Data Export, the print group, Properties, Recent and Exit, with separators between the
    ''' groups.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CheckOnClick is set, so each click flips Checked before the Click event is raised, and a
    ''' Click handler that reads Checked sees the new state.
    ''' </summary>
    Friend WithEvents mnuViewHideStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuView_12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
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
    ''' Shows four labels in the order file name, line, column and document length. The line label
    ''' sits before the column label even though the column label is declared first.
    ''' </summary>
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    ''' <summary>
    ''' A 24-pixel strip docked to the bottom of the form. Its only child, lblDataFilter, fills it.
    ''' </summary>
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    ''' <summary>
    ''' AutoSize is set True and then False in InitializeComponent. The last assignment wins, so the
    ''' label keeps the size its Fill dock gives it.
    ''' </summary>
    Friend WithEvents lblDataFilter As System.Windows.Forms.Label
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Every ToolStripButton on this strip uses the Text display style, so imlSmall images are not
    ''' drawn for them. The Cut, Copy, Paste, Delete, Undo, Redo, Date, Symbol, Format, JSon,
    ''' Validate and Find entries on this strip are ToolStripMenuItem objects despite their Button
    ''' names.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FilterToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A drop-down button offering Save XML, Save CSV, Save XLS and Save JSon. Picking an entry
    ''' raises that item's own Click.
    ''' </summary>
    Friend WithEvents DataExportToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveXLSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveJSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenCloseToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Placed between Properties and Exit in the File menu. InitializeComponent gives it no items,
    ''' so any entries shown under it are added at run time.
    ''' </summary>
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Attached to trvSchema on the Diagram tab, not to XmlDataTree. Its items run Copy Filter,
    ''' Copy Tree Selected, Filter, Clear Filter, Refresh Tree, Properties and Cancel.
    ''' </summary>
    Friend WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTreeSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The Cancel item of _mnuTree. CancelToolStripMenuItem belongs to the editor's text menu,
    ''' DiagramCancelToolStripMenuItem to the diagram menu and ToolStripMenuItem2 to the data tree
    ''' menu.
    ''' </summary>
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imlDataTree As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Attached to XmlDataTree. CopyNodeXMLToolStripMenuItem is declared further down yet sits
    ''' fourth here, after Copy Selected Text, and the Open and Save entries are submenus rather
    ''' than direct items.
    ''' </summary>
    Friend WithEvents XMLDataTreeContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapseAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Shown as Cancel, the last item of XMLDataTreeContextMenuStrip.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataTreeSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Docked to the top of the Tree tab, above SplitContainer1. The tab adds the fill control
    ''' first, so this bar and pnlXPath claim their edges before the split container takes the rest.
    ''' </summary>
    Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
    ''' <summary>
    ''' One of four entries under OpenTreeViewContextMenu, in the order Data, XML, XQuery and Data
    ''' XML. SaveTreeViewContextMenu repeats that order for its own four entries.
    ''' </summary>
    Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Attached to XsdDiagramCtl. Its ToolStripMenuItem1 reads Copy XPath and is a separate item
    ''' from CopyXPathToolStripMenuItem in the data tree menu.
    ''' </summary>
    Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Holds XML Editor, XQuery Designer and Data Namespace, then a separator and JSon Convert.
    ''' This order differs from the order in which these fields are declared.
    ''' </summary>
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the name, it sits in the File menu right after Data Export and separates it from the
    ''' print group.
    ''' </summary>
    Friend WithEvents mnuDataExportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Docked to the bottom, 30 pixels high with 3 pixels of padding, which leaves 24 for its
    ''' children. btnCopyXPath is added last and so is docked first at the right, lblXPath takes 45
    ''' pixels at the left, and txtXPath, added first, fills whatever width remains.
    ''' </summary>
    Friend WithEvents pnlXPath As System.Windows.Forms.Panel
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents mnuViewSchemaSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramPrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramZoomInStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramZoomOutStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDataXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' One column and two rows in a 30-pixel band. The second row is fixed at 2 pixels and the
    ''' first takes 100 percent of the rest, so TitleBar1 gets 28 pixels and lblHR gets 2; each
    ''' control fills the next free cell in the order it is added.
    ''' </summary>
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Added to the form first, so it is docked last and fills what the others leave. The later
    ''' additions dock first: from the bottom edge up come StatusBarStrip, pnlOKCancel at 32 pixels
    ''' and pnlStatus at 24, and from the top edge down come MainMenu1, ToolStrip and tlpTitleBar at
    ''' 30. Reordering the Controls.Add calls changes this stacking.
    ''' </summary>
    Friend WithEvents tabView As System.Windows.Forms.TabControl
    Friend WithEvents tabTree As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Panel1 holds XmlDataTree and Panel2 holds XmlEditor. At the design size of 940 by 480,
    ''' SplitterDistance 320 gives the tree 320 pixels and, with the default 4-pixel splitter,
    ''' leaves the editor 616.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Uses XMLDataTreeContextMenuStrip as its context menu and imlDataTree for node images.
    ''' </summary>
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    ''' <summary>
    ''' Lives on the Diagram tab in the 240-pixel first column of TableLayoutPanel2, beside
    ''' XsdDiagramCtl, and uses _mnuTree as its context menu.
    ''' </summary>
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Two columns in one row. trvSchema is added first and fills the fixed 240-pixel column, and
    ''' XsdDiagramCtl takes the 100 percent column, which is the remaining width.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Uses DiagramContextMenuStrip as its context menu.
    ''' </summary>
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    ''' <summary>
    ''' Uses TextContextMenuStrip. Assigning a new control to this WithEvents field moves its
    ''' Handles bindings to the new instance and drops them from the old one.
    ''' </summary>
    Friend WithEvents XmlEditor As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents columnToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lineToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimeToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSymbolToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JSonToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JSonToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValidateToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValidateToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Holds Text, Document and Validate. ValidateToolStripButton on the toolbar and
    ''' mnuFormatValidate are separate items, each raising its own Click.
    ''' </summary>
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatValidate As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Holds Date and Time, Symbol and GUID. The toolbar has Date and Symbol entries but no GUID
    ''' entry.
    ''' </summary>
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Second in the menu bar. The bar order File, Edit, View, Format, Insert, Tools, Help comes
    ''' from MainMenu1's AddRange, not from where these fields are declared.
    ''' </summary>
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndoSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertJsonToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Offers XML, CSV, XLSX and JSon in that order. These are the same four formats as the
    ''' toolbar's Export drop-down, whose spreadsheet entry reads XLS.
    ''' </summary>
    Friend WithEvents mnuDataExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemJSonConvert As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so Tick handlers may touch controls
    ''' directly. A handler that runs longer than the interval delays the next tick instead of
    ''' overlapping it.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Attached to XmlEditor. It is created with the components container, as are the other three
    ''' context menus, both image lists and both timers, so disposing components disposes all of
    ''' them.
    ''' </summary>
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Has no text. Its only visible part is the Fixed3D border, stretched over the 2-pixel second
    ''' row of tlpTitleBar.
    ''' </summary>
    Friend WithEvents lblHR As System.Windows.Forms.Label
    ''' <summary>
    ''' Follows the same UI-thread tick rule as Timer1. InitializeComponent sets neither Enabled nor
    ''' Interval, so both timers start disabled with the default 100-millisecond interval.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " Private Members "

    ''' <summary>
    ''' Starts as Nothing. The form itself implements IMRUClient from the same library that provides
    ''' MRUFileManager.
    ''' </summary>
    Private m_MRUManager As MRUFileManager

#End Region

#Region " Print Members "

    ''' <summary>
    ''' Starts as Nothing. The Boolean flags below it start False.
    ''' </summary>
    Private m_PrintText As String
    Private m_PrintPreview As Boolean
    Private m_PrintSelection As Boolean
    Private m_PrintTitle As String

    ''' <summary>
    ''' Both start as Nothing.
    ''' </summary>
    Private m_PrintDocument As Drawing.Printing.PrintDocument
    Private m_PrinterSettings As Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' Created by its As New initializer when the form is constructed, so unlike the other print
    ''' fields it is not Nothing at first.
    ''' </summary>
    Private m_PrintReport As New MIROVAN.EnhControls.TextReport()

#End Region

#Region " Schema Properties "

#End Region

#Region " Search Text Members "

    ''' <summary>
    ''' Starts as Nothing.
    ''' </summary>
    Private m_SearchTextForm As frmSearchText

#End Region

#Region " Search Text Members "

    ''' <summary>
    ''' All Boolean search flags start False and the search strings start as Nothing. The two
    ''' regions share one name, which Visual Basic allows.
    ''' </summary>
    Private m_FindMatchCase As Boolean
    Private m_FindWholeWord As Boolean
    Private m_FindText As String

    Private m_ReplaceMatchCase As Boolean
    Private m_ReplaceWholeWord As Boolean
    ''' <summary>
    ''' Only the replace group carries a regular-expression flag; the find group has none.
    ''' </summary>
    Private m_ReplaceUseRegex As Boolean
    Private m_ReplaceText As String

    Private m_SearchUp As Boolean
    Private m_SearchWrap As Boolean
    Private m_SearchFound As Boolean


#End Region

#Region " CTP Validation Members "

    ''' <summary>
    ''' Dim at class level gives Private access, the same as the Private fields around it. Both
    ''' fields start as Nothing, so code that reads the schema or indexes the array before either is
    ''' assigned must allow for Nothing.
    ''' </summary>
    Dim m_CtpSchema As XmlSchema
    Dim m_CtpQualifiedNames As XmlQualifiedName()

    ''' <summary>
    ''' Starts False until something sets it.
    ''' </summary>
    Private m_CtpIsValid As Boolean

#End Region

#Region " XSD Diagram Designer Members "

    ''' <summary>
    ''' The diagram fields in this group start as Nothing, apart from the print area.
    ''' </summary>
    Private m_Diagram As XSDDiagram.Rendering.Diagram
    Private m_Schema As XSDDiagram.Schema

    Private m_DiagramPrinter As XSDDiagram.Rendering.DiagramPrinter
    ''' <summary>
    ''' Rectangle is a structure, so this field is never Nothing. It starts with zero location and
    ''' zero size.
    ''' </summary>
    Private m_DiagramPrintArea As Rectangle

    Private m_DiagramRenderer As XSDDiagram.Rendering.DiagramGdiRenderer
    ''' <summary>
    ''' Keyed by String. Whether lookups are case-sensitive depends on the comparer of the
    ''' dictionary assigned to this field.
    ''' </summary>
    Private m_DiagramObjects As IDictionary(Of String, XSDDiagram.XSDObject)

    Private m_SelectedDiagramItem As XSDDiagram.Rendering.DiagramItem

#End Region

#Region " XQuery Designer Members "

#End Region

#Region " Data Members "

    ''' <summary>
    ''' Reference fields in this group start as Nothing, and m_IsModified, m_IsLoading and
    ''' m_IsClosing start False. m_DataSourceType starts at the enum's zero value.
    ''' </summary>
    Private m_DocumentPath As String
    Private m_SelectedObject As Object
    Private m_XPathExpression As String
    Private m_XQueryText As String

    Private m_DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
    Private m_DataProcessing As DataAssetEngine.DataProcessing

    ''' <summary>
    ''' Starts False, like the three flags named in the summary above.
    ''' </summary>
    Private m_IsDataSourceOpen As Boolean
    Private m_DataSourceName As String
    Private m_DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
    Private m_DataSourcePath As String
    Private m_IsModified As Boolean
    Private m_IsLoading As Boolean
    Private m_IsClosing As Boolean
    Private m_LastError As String

#End Region

End Class
