Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Schema

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.UtilityLibrary

Imports XSDDiagram
Imports XSDDiagram.Rendering

''' <summary>
''' Open a URL, received data to be defined as XML data tree for designing rule processing
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WebscrapeDesignForm
	Inherits System.Windows.Forms.Form
	Implements IMRUClient

	''' <summary>
	''' Implementing IMRUClient obliges this type to supply that interface's members, and since
	''' all Partial declarations form one class they may sit in any part of it. The
	''' DesignerGenerated attribute makes Visual Basic expect every constructor declared for
	''' this form to call InitializeComponent.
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
		Me.DocumentLengthToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
		Me.bindingSource = New System.Windows.Forms.BindingSource(Me.components)
		Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
		Me.pnlStatus = New System.Windows.Forms.Panel()
		Me.lblDataFilter = New System.Windows.Forms.Label()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStrip = New System.Windows.Forms.ToolStrip()
		Me.PropertiesToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.RefreshToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me._btnProperties = New System.Windows.Forms.ToolStripButton()
		Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.PrintToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileProperties = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.FileNewOpenToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.SaveToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileRecentSeperator = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileRecent = New System.Windows.Forms.ToolStripMenuItem()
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
		Me.btnOpenWebPage = New System.Windows.Forms.ToolStripButton()
		Me.btnCloseWebPage = New System.Windows.Forms.ToolStripButton()
		Me.ConnectionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileOpenWebPage = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileCloseWebpage = New System.Windows.Forms.ToolStripMenuItem()
		Me.ConnectToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.FilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
		Me.ClearFilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuDataExport = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuDataExportXML = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuDataExportSeparator = New System.Windows.Forms.ToolStripSeparator()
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
		Me.mnuViewDataTree = New System.Windows.Forms.ToolStripMenuItem()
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
		Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuDataOpenXQuery = New System.Windows.Forms.ToolStripMenuItem()
		Me.pnlDiagramXPath = New System.Windows.Forms.Panel()
		Me.btnCopyXPath = New System.Windows.Forms.Button()
		Me.txtDiagramXPath = New System.Windows.Forms.TextBox()
		Me.lblXPath = New System.Windows.Forms.Label()
		Me.mnuViewSchemaSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuViewDataXSDDiagrams = New System.Windows.Forms.ToolStripMenuItem()
		Me.expandOneLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.saveDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuViewDataXSD = New System.Windows.Forms.ToolStripMenuItem()
		Me.DiagramCopyXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
		Me.BackToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ForwardToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.tabView = New System.Windows.Forms.TabControl()
		Me.tabHTML = New System.Windows.Forms.TabPage()
		Me.tabTree = New System.Windows.Forms.TabPage()
		Me.XmlDataTree = New MIROVAN.EnhControls.XMLTreeView()
		Me.tabDiagram = New System.Windows.Forms.TabPage()
		Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
		Me.XsdDiagramCtl = New XSDDiagramCtl()
		Me.pnlURL = New System.Windows.Forms.Panel()
		Me.btnURL = New System.Windows.Forms.Button()
		Me.cboURL = New System.Windows.Forms.ComboBox()
		Me.lblURL = New System.Windows.Forms.Label()
		Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolsItemDataNamespace = New System.Windows.Forms.ToolStripMenuItem()
		Me.pnlHTMLXPath = New System.Windows.Forms.Panel()
		Me.btnCopyHTMLXPath = New System.Windows.Forms.Button()
		Me.txtHTMLXPath = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblHR = New System.Windows.Forms.Label()
		Me.btnExecute = New System.Windows.Forms.ToolStripButton()
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
		Me.findToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.tabXML = New System.Windows.Forms.TabPage()
		Me.XmlDataResults = New ICSharpCode.XmlEditor.XmlEditorControl()
		Me.TextContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.TextSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.TextPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
		Me.TextFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
		Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HTMLContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.HTMLCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
		Me.HTMLSelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
		Me.HTMLFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
		Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
		Me.ViewSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.XPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
		Me.HTMLBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HTMLForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HTMLElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
		Me.XQueryDesignerToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.XQueryToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.FindToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
		Me.FindToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
		Me.SaveXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
		Me.HTMLCopyXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CopyToolStripButton = New System.Windows.Forms.ToolStripMenuItem()
		Me.WebBrowser1 = New MIROVAN.ContentEditor.HTMLEditorBase()
		Me.btnStopExecute = New System.Windows.Forms.ToolStripButton()
		Me.TextOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.NewWindowTitleBar = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ToolsItemExtractEmails = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolsItemExtractLinks = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileSaveHTML = New System.Windows.Forms.ToolStripMenuItem()
		Me.HTMLSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ExtractEmailsToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ExtractLinksToolStripButton = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
		Me.btnOpenHTMLXPath = New System.Windows.Forms.Button()
		Me.DiagramOpenXPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
		Me.btnOpenXPath = New System.Windows.Forms.Button()
		Me.MainMenu1.SuspendLayout()
		Me.StatusBarStrip.SuspendLayout()
		Me.pnlStatus.SuspendLayout()
		Me.ToolStrip.SuspendLayout()
		Me._mnuTree.SuspendLayout()
		Me.XMLDataTreeContextMenuStrip.SuspendLayout()
		Me.DiagramContextMenuStrip.SuspendLayout()
		Me.pnlDiagramXPath.SuspendLayout()
		Me.tabView.SuspendLayout()
		Me.tabHTML.SuspendLayout()
		Me.tabTree.SuspendLayout()
		Me.tabDiagram.SuspendLayout()
		Me.TableLayoutPanel2.SuspendLayout()
		Me.pnlURL.SuspendLayout()
		Me.pnlHTMLXPath.SuspendLayout()
		Me.tabXML.SuspendLayout()
		Me.TextContextMenuStrip.SuspendLayout()
		Me.HTMLContextMenuStrip.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuData, Me.mnuToolsMain, Me.mnuHelp})
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpenWebPage, Me.mnuFileCloseWebpage, Me.FileNewOpenToolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveHTML, Me.ToolStripSeparator3, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePrintPreview, Me.ToolStripSeparator7, Me.mnuFileProperties, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me.ConnectToolStripSeparator, Me.mnuFileExit})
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
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewDataTree, Me.mnuViewDataXML, Me.mnuViewDataXSD, Me.mnuViewDataXSDDiagrams, Me.mnuViewDataTreeSeparator, Me.mnuViewHideStatusBar, Me.mnuViewSchemaSeparator, Me.mnuViewRefresh, Me._mnuView_12})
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
		Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.DocumentLengthToolStripStatusLabel})
		Me.StatusBarStrip.Name = "StatusBarStrip"
		Me.StatusBarStrip.Dock = System.Windows.Forms.DockStyle.Bottom
		'
		'DocumentLengthToolStripStatusLabel
		'
		Me.DocumentLengthToolStripStatusLabel.Name = "DocumentLengthToolStripStatusLabel"
		Me.DocumentLengthToolStripStatusLabel.Text = "Document Length"
		'
		'bindingSource
		'
		'
		'PageSetupDialog1
		'
		'
		'pnlStatus
		'
		Me.pnlStatus.Controls.Add(Me.lblDataFilter)
		Me.pnlStatus.Controls.Add(Me.btnOK)
		Me.pnlStatus.Controls.Add(Me.btnCancel)
		Me.pnlStatus.Name = "pnlStatus"
		Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlStatus.Height = 34
		Me.pnlStatus.Padding = New System.Windows.Forms.Padding(3)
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
		'mnuData
		'
		Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataOpenXQuery, Me.mnuDataExportSeparator, Me.mnuDataExport})
		Me.mnuData.Name = "mnuData"
		Me.mnuData.Text = "Data"
		'
		'ToolStrip
		'
		Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnOpenWebPage, Me.btnCloseWebPage, Me.ConnectionToolStripSeparator, Me.BackToolStripButton, Me.ForwardToolStripButton, Me.ToolStripSeparator13, Me.btnExecute, Me.btnStopExecute, Me.ToolStripSeparator27, Me.ExtractEmailsToolStripButton, Me.ExtractLinksToolStripButton, Me.XQueryToolStripSeparator, Me.XQueryDesignerToolStripButton, Me.PropertiesToolStripSeparator, Me.RefreshToolStripButton, Me._btnProperties, Me.PrintToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator24, Me.ExitToolStripButton})
		Me.ToolStrip.Name = "ToolStrip"
		Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.Top
		Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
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
		'mnuFileNew
		'
		Me.mnuFileNew.Name = "mnuFileNew"
		Me.mnuFileNew.Text = "New"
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
		'btnOpenWebPage
		'
		Me.btnOpenWebPage.Name = "btnOpenWebPage"
		Me.btnOpenWebPage.Text = "Open Web Page"
		Me.btnOpenWebPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'btnCloseWebPage
		'
		Me.btnCloseWebPage.Name = "btnCloseWebPage"
		Me.btnCloseWebPage.Text = "Close Web Page"
		Me.btnCloseWebPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ConnectionToolStripSeparator
		'
		Me.ConnectionToolStripSeparator.Name = "ConnectionToolStripSeparator"
		'
		'mnuFileOpenWebPage
		'
		Me.mnuFileOpenWebPage.Name = "mnuFileOpenWebPage"
		Me.mnuFileOpenWebPage.Text = "Open Web Page"
		'
		'mnuFileCloseWebpage
		'
		Me.mnuFileCloseWebpage.Name = "mnuFileCloseWebpage"
		Me.mnuFileCloseWebpage.Text = "Close Webpage"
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
		'mnuDataExport
		'
		Me.mnuDataExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataExportXML})
		Me.mnuDataExport.Name = "mnuDataExport"
		Me.mnuDataExport.Text = "Export"
		'
		'mnuDataExportXML
		'
		Me.mnuDataExportXML.Name = "mnuDataExportXML"
		Me.mnuDataExportXML.Text = "XML"
		'
		'mnuDataExportSeparator
		'
		Me.mnuDataExportSeparator.Name = "mnuDataExportSeparator"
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
		'mnuViewDataTree
		'
		Me.mnuViewDataTree.Name = "mnuViewDataTree"
		Me.mnuViewDataTree.Text = "Data Tree"
		Me.mnuViewDataTree.Checked = True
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
		Me.DiagramContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagramOpenXSDToolStripMenuItem, Me.DiagramOpenXPathToolStripMenuItem, Me.ToolStripSeparator2, Me.DiagramExpandToolStripMenuItem, Me.expandOneLevelToolStripMenuItem, Me.DiagramZoomInStripMenuItem, Me.DiagramZoomOutStripMenuItem, Me.toolStripMenuItem3, Me.DiagramCopyXPathToolStripMenuItem, Me.saveDiagramToolStripMenuItem, Me.ToolStripSeparator22, Me.DiagramPrintToolStripMenuItem, Me.DiagramPrintPreviewToolStripMenuItem, Me.ToolStripSeparator1, Me.DiagramFindToolStripMenuItem, Me.ToolStripSeparator4, Me.DiagramRefreshToolStripMenuItem, Me.ToolStripSeparator31, Me.DiagramCancelToolStripMenuItem})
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
		Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemXMLEditor, Me.ToolsItemXQueryDesigner, Me.ToolStripSeparator43, Me.ToolsItemDataNamespace, Me.ToolStripSeparator26, Me.ToolsItemExtractEmails, Me.ToolsItemExtractLinks})
		Me.mnuToolsMain.Name = "mnuToolsMain"
		Me.mnuToolsMain.Text = "Tools"
		'
		'ToolsItemXMLEditor
		'
		Me.ToolsItemXMLEditor.Name = "ToolsItemXMLEditor"
		Me.ToolsItemXMLEditor.Text = "XML Editor"
		'
		'ToolsItemXQueryDesigner
		'
		Me.ToolsItemXQueryDesigner.Name = "ToolsItemXQueryDesigner"
		Me.ToolsItemXQueryDesigner.Text = "XQuery Designer"
		'
		'mnuDataOpenXQuery
		'
		Me.mnuDataOpenXQuery.Name = "mnuDataOpenXQuery"
		Me.mnuDataOpenXQuery.Text = "Open XQuery"
		'
		'pnlDiagramXPath
		'
		Me.pnlDiagramXPath.Controls.Add(Me.lblXPath)
		Me.pnlDiagramXPath.Controls.Add(Me.txtDiagramXPath)
		Me.pnlDiagramXPath.Controls.Add(Me.btnCopyXPath)
		Me.pnlDiagramXPath.Controls.Add(Me.btnOpenXPath)
		Me.pnlDiagramXPath.Name = "pnlDiagramXPath"
		Me.pnlDiagramXPath.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'btnCopyXPath
		'
		Me.btnCopyXPath.Name = "btnCopyXPath"
		Me.btnCopyXPath.Text = "Copy"
		'
		'txtDiagramXPath
		'
		Me.txtDiagramXPath.Name = "txtDiagramXPath"
		'
		'lblXPath
		'
		Me.lblXPath.Name = "lblXPath"
		Me.lblXPath.Text = "XPath:"
		Me.lblXPath.AutoSize = True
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
		'DiagramCopyXPathToolStripMenuItem
		'
		Me.DiagramCopyXPathToolStripMenuItem.Name = "DiagramCopyXPathToolStripMenuItem"
		Me.DiagramCopyXPathToolStripMenuItem.Text = "Copy XPath"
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
		'BackToolStripButton
		'
		Me.BackToolStripButton.Name = "BackToolStripButton"
		Me.BackToolStripButton.Text = "Back"
		Me.BackToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ForwardToolStripButton
		'
		Me.ForwardToolStripButton.Name = "ForwardToolStripButton"
		Me.ForwardToolStripButton.Text = "Forward"
		Me.ForwardToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'tabView
		'
		Me.tabView.Controls.Add(Me.tabHTML)
		Me.tabView.Controls.Add(Me.tabTree)
		Me.tabView.Controls.Add(Me.tabXML)
		Me.tabView.Controls.Add(Me.tabDiagram)
		Me.tabView.Name = "tabView"
		Me.tabView.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'tabHTML
		'
		Me.tabHTML.Controls.Add(Me.WebBrowser1)
		Me.tabHTML.Controls.Add(Me.pnlHTMLXPath)
		Me.tabHTML.Name = "tabHTML"
		Me.tabHTML.Text = "HTML"
		Me.tabHTML.UseVisualStyleBackColor = True
		'
		'tabTree
		'
		Me.tabTree.Controls.Add(Me.XmlDataTree)
		Me.tabTree.Controls.Add(Me.XPathNavBar)
		Me.tabTree.Name = "tabTree"
		Me.tabTree.Text = "Tree"
		Me.tabTree.UseVisualStyleBackColor = True
		'
		'XmlDataTree
		'
		Me.XmlDataTree.Name = "XmlDataTree"
		Me.XmlDataTree.Dock = System.Windows.Forms.DockStyle.Fill
		Me.XmlDataTree.ContextMenuStrip = Me.XMLDataTreeContextMenuStrip
		Me.XmlDataTree.ImageList = Me.imlDataTree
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
		Me.TableLayoutPanel2.Controls.Add(Me.XsdDiagramCtl)
		Me.TableLayoutPanel2.Controls.Add(Me.pnlDiagramXPath)
		Me.TableLayoutPanel2.Controls.Add(Me.lblHR)
		Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
		Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel2.ColumnCount = 1
		Me.TableLayoutPanel2.RowCount = 3
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
		Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
		Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		'
		'XsdDiagramCtl
		'
		Me.XsdDiagramCtl.Name = "XsdDiagramCtl"
		Me.XsdDiagramCtl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.XsdDiagramCtl.ContextMenuStrip = Me.DiagramContextMenuStrip
		'
		'pnlURL
		'
		Me.pnlURL.Controls.Add(Me.cboURL)
		Me.pnlURL.Controls.Add(Me.lblURL)
		Me.pnlURL.Controls.Add(Me.btnURL)
		Me.pnlURL.Name = "pnlURL"
		Me.pnlURL.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlURL.Height = 34
		Me.pnlURL.Padding = New System.Windows.Forms.Padding(3, 6, 3, 3)
		'
		'btnURL
		'
		Me.btnURL.Name = "btnURL"
		Me.btnURL.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnURL.Text = "Go"
		'
		'cboURL
		'
		Me.cboURL.Name = "cboURL"
		Me.cboURL.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'lblURL
		'
		Me.lblURL.Name = "lblURL"
		Me.lblURL.Dock = System.Windows.Forms.DockStyle.Left
		Me.lblURL.Text = "URL:"
		Me.lblURL.AutoSize = True
		Me.lblURL.AutoSize = False
		Me.lblURL.Width = 40
		'
		'ToolStripSeparator43
		'
		Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
		'
		'ToolsItemDataNamespace
		'
		Me.ToolsItemDataNamespace.Name = "ToolsItemDataNamespace"
		Me.ToolsItemDataNamespace.Text = "Data Namespace"
		'
		'pnlHTMLXPath
		'
		Me.pnlHTMLXPath.Controls.Add(Me.Label1)
		Me.pnlHTMLXPath.Controls.Add(Me.txtHTMLXPath)
		Me.pnlHTMLXPath.Controls.Add(Me.btnCopyHTMLXPath)
		Me.pnlHTMLXPath.Controls.Add(Me.btnOpenHTMLXPath)
		Me.pnlHTMLXPath.Name = "pnlHTMLXPath"
		Me.pnlHTMLXPath.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlHTMLXPath.Height = 34
		'
		'btnCopyHTMLXPath
		'
		Me.btnCopyHTMLXPath.Name = "btnCopyHTMLXPath"
		Me.btnCopyHTMLXPath.Text = "Copy"
		'
		'txtHTMLXPath
		'
		Me.txtHTMLXPath.Name = "txtHTMLXPath"
		'
		'Label1
		'
		Me.Label1.Name = "Label1"
		Me.Label1.Text = "XPath:"
		Me.Label1.AutoSize = True
		'
		'lblHR
		'
		Me.lblHR.Name = "lblHR"
		Me.lblHR.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblHR.AutoSize = True
		Me.lblHR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHR.AutoSize = False
		Me.lblHR.Text = ""
		'
		'btnExecute
		'
		Me.btnExecute.Name = "btnExecute"
		Me.btnExecute.Text = "Execute"
		Me.btnExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'mnuEdit
		'
		Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me.ToolStripSeparator10, Me.mnuEditSelectAll, Me.ToolStripSeparator14, Me.findToolStripMenuItem})
		Me.mnuEdit.Name = "mnuEdit"
		Me.mnuEdit.Text = "Edit"
		'
		'mnuEditCopy
		'
		Me.mnuEditCopy.Name = "mnuEditCopy"
		Me.mnuEditCopy.Text = "Copy"
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		'
		'mnuEditSelectAll
		'
		Me.mnuEditSelectAll.Name = "mnuEditSelectAll"
		Me.mnuEditSelectAll.Text = "Select All"
		'
		'ToolStripSeparator14
		'
		Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
		'
		'findToolStripMenuItem
		'
		Me.findToolStripMenuItem.Name = "findToolStripMenuItem"
		Me.findToolStripMenuItem.Text = "Find..."
		'
		'tabXML
		'
		Me.tabXML.Controls.Add(Me.XmlDataResults)
		Me.tabXML.Name = "tabXML"
		Me.tabXML.Text = "XML"
		Me.tabXML.UseVisualStyleBackColor = True
		'
		'XmlDataResults
		'
		Me.XmlDataResults.Name = "XmlDataResults"
		Me.XmlDataResults.Dock = System.Windows.Forms.DockStyle.Fill
		Me.XmlDataResults.ContextMenuStrip = Me.TextContextMenuStrip
		'
		'TextContextMenuStrip
		'
		Me.TextContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextOpenToolStripMenuItem, Me.TextSaveToolStripMenuItem, Me.ToolStripSeparator15, Me.TextCopyToolStripMenuItem, Me.ToolStripSeparator16, Me.TextSelectToolStripMenuItem, Me.ToolStripSeparator17, Me.TextPrintToolStripMenuItem, Me.TextPreviewToolStripMenuItem, Me.ToolStripSeparator18, Me.TextFindToolStripMenuItem, Me.ToolStripSeparator19, Me.CancelToolStripMenuItem})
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
		'TextCopyToolStripMenuItem
		'
		Me.TextCopyToolStripMenuItem.Name = "TextCopyToolStripMenuItem"
		Me.TextCopyToolStripMenuItem.Text = "Copy"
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
		'TextFindToolStripMenuItem
		'
		Me.TextFindToolStripMenuItem.Name = "TextFindToolStripMenuItem"
		Me.TextFindToolStripMenuItem.Text = "Find"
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
		'HTMLContextMenuStrip
		'
		Me.HTMLContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLBackToolStripMenuItem, Me.HTMLForwardToolStripMenuItem, Me.ToolStripSeparator23, Me.HTMLCopyToolStripMenuItem, Me.CopyToolStripButton, Me.HTMLCopyXPathToolStripMenuItem, Me.SaveXPathToolStripMenuItem, Me.ToolStripSeparator20, Me.HTMLSelectAllToolStripMenuItem, Me.ToolStripSeparator28, Me.HTMLFindToolStripMenuItem, Me.FindToolStripButton, Me.FindToolStripSeparator, Me.HTMLSaveToolStripMenuItem, Me.ToolStripSeparator25, Me.ViewSourceToolStripMenuItem, Me.XPathToolStripMenuItem, Me.HTMLElementToolStripMenuItem, Me.ToolStripSeparator21, Me.ToolStripSeparator29, Me.PropertiesToolStripMenuItem, Me.ToolStripSeparator30})
		Me.HTMLContextMenuStrip.Name = "HTMLContextMenuStrip"
		'
		'HTMLCopyToolStripMenuItem
		'
		Me.HTMLCopyToolStripMenuItem.Name = "HTMLCopyToolStripMenuItem"
		Me.HTMLCopyToolStripMenuItem.Text = "Copy"
		'
		'ToolStripSeparator20
		'
		Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
		'
		'HTMLSelectAllToolStripMenuItem
		'
		Me.HTMLSelectAllToolStripMenuItem.Name = "HTMLSelectAllToolStripMenuItem"
		Me.HTMLSelectAllToolStripMenuItem.Text = "Select All"
		'
		'ToolStripSeparator28
		'
		Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
		'
		'HTMLFindToolStripMenuItem
		'
		Me.HTMLFindToolStripMenuItem.Name = "HTMLFindToolStripMenuItem"
		Me.HTMLFindToolStripMenuItem.Text = "Find"
		'
		'ToolStripSeparator29
		'
		Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
		'
		'PropertiesToolStripMenuItem
		'
		Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
		Me.PropertiesToolStripMenuItem.Text = "Properties"
		'
		'ToolStripSeparator30
		'
		Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
		'
		'ViewSourceToolStripMenuItem
		'
		Me.ViewSourceToolStripMenuItem.Name = "ViewSourceToolStripMenuItem"
		Me.ViewSourceToolStripMenuItem.Text = "View Source"
		'
		'XPathToolStripMenuItem
		'
		Me.XPathToolStripMenuItem.Name = "XPathToolStripMenuItem"
		Me.XPathToolStripMenuItem.Text = "XPath"
		'
		'ToolStripSeparator21
		'
		Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
		'
		'ToolStripSeparator23
		'
		Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
		'
		'HTMLBackToolStripMenuItem
		'
		Me.HTMLBackToolStripMenuItem.Name = "HTMLBackToolStripMenuItem"
		Me.HTMLBackToolStripMenuItem.Text = "Back"
		'
		'HTMLForwardToolStripMenuItem
		'
		Me.HTMLForwardToolStripMenuItem.Name = "HTMLForwardToolStripMenuItem"
		Me.HTMLForwardToolStripMenuItem.Text = "Forward"
		'
		'HTMLElementToolStripMenuItem
		'
		Me.HTMLElementToolStripMenuItem.Name = "HTMLElementToolStripMenuItem"
		Me.HTMLElementToolStripMenuItem.Text = "Element"
		'
		'ToolStripSeparator24
		'
		Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
		'
		'XQueryDesignerToolStripButton
		'
		Me.XQueryDesignerToolStripButton.Name = "XQueryDesignerToolStripButton"
		Me.XQueryDesignerToolStripButton.Text = "XQuery Designer"
		Me.XQueryDesignerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'XQueryToolStripSeparator
		'
		Me.XQueryToolStripSeparator.Name = "XQueryToolStripSeparator"
		'
		'FindToolStripButton
		'
		Me.FindToolStripButton.Name = "FindToolStripButton"
		Me.FindToolStripButton.Text = "Find Next"
		'
		'FindToolStripSeparator
		'
		Me.FindToolStripSeparator.Name = "FindToolStripSeparator"
		'
		'SaveXPathToolStripMenuItem
		'
		Me.SaveXPathToolStripMenuItem.Name = "SaveXPathToolStripMenuItem"
		Me.SaveXPathToolStripMenuItem.Text = "Save XPath"
		'
		'ToolStripSeparator25
		'
		Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
		'
		'HTMLCopyXPathToolStripMenuItem
		'
		Me.HTMLCopyXPathToolStripMenuItem.Name = "HTMLCopyXPathToolStripMenuItem"
		Me.HTMLCopyXPathToolStripMenuItem.Text = "Copy XPath"
		'
		'CopyToolStripButton
		'
		Me.CopyToolStripButton.Name = "CopyToolStripButton"
		Me.CopyToolStripButton.Text = "Copy Text"
		'
		'WebBrowser1
		'
		Me.WebBrowser1.Name = "WebBrowser1"
		Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.WebBrowser1.ContextMenuStrip = Me.HTMLContextMenuStrip
		'
		'btnStopExecute
		'
		Me.btnStopExecute.Name = "btnStopExecute"
		Me.btnStopExecute.Text = "Stop Execute"
		Me.btnStopExecute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'TextOpenToolStripMenuItem
		'
		Me.TextOpenToolStripMenuItem.Name = "TextOpenToolStripMenuItem"
		Me.TextOpenToolStripMenuItem.Text = "Open"
		'
		'NewWindowTitleBar
		'
		Me.NewWindowTitleBar.Name = "NewWindowTitleBar"
		Me.NewWindowTitleBar.Dock = System.Windows.Forms.DockStyle.Top
		Me.NewWindowTitleBar.AutoSize = True
		Me.NewWindowTitleBar.AutoSize = False
		Me.NewWindowTitleBar.Height = 24
		Me.NewWindowTitleBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.NewWindowTitleBar.Text = "Web Scrape Designer"
		'
		'ToolTip1
		'
		'
		'ToolsItemExtractEmails
		'
		Me.ToolsItemExtractEmails.Name = "ToolsItemExtractEmails"
		Me.ToolsItemExtractEmails.Text = "Extract Emails"
		'
		'ToolsItemExtractLinks
		'
		Me.ToolsItemExtractLinks.Name = "ToolsItemExtractLinks"
		Me.ToolsItemExtractLinks.Text = "Extract Links"
		'
		'ToolStripSeparator26
		'
		Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
		'
		'mnuFileSaveHTML
		'
		Me.mnuFileSaveHTML.Name = "mnuFileSaveHTML"
		Me.mnuFileSaveHTML.Text = "Save HTML"
		'
		'HTMLSaveToolStripMenuItem
		'
		Me.HTMLSaveToolStripMenuItem.Name = "HTMLSaveToolStripMenuItem"
		Me.HTMLSaveToolStripMenuItem.Text = "Save"
		'
		'ExtractEmailsToolStripButton
		'
		Me.ExtractEmailsToolStripButton.Name = "ExtractEmailsToolStripButton"
		Me.ExtractEmailsToolStripButton.Text = "Extract Emails"
		Me.ExtractEmailsToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ExtractLinksToolStripButton
		'
		Me.ExtractLinksToolStripButton.Name = "ExtractLinksToolStripButton"
		Me.ExtractLinksToolStripButton.Text = "Extract Links"
		Me.ExtractLinksToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		'
		'ToolStripSeparator27
		'
		Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
		'
		'btnOpenHTMLXPath
		'
		Me.btnOpenHTMLXPath.Name = "btnOpenHTMLXPath"
		Me.btnOpenHTMLXPath.Text = "Open"
		'
		'DiagramOpenXPathToolStripMenuItem
		'
		Me.DiagramOpenXPathToolStripMenuItem.Name = "DiagramOpenXPathToolStripMenuItem"
		Me.DiagramOpenXPathToolStripMenuItem.Text = "Open XPath"
		'
		'ToolStripSeparator31
		'
		Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
		'
		'btnOpenXPath
		'
		Me.btnOpenXPath.Name = "btnOpenXPath"
		Me.btnOpenXPath.Text = "Open"
		Me.tabHTML.Location = New System.Drawing.Point(6, 6)
		Me.tabHTML.Size = New System.Drawing.Size(200, 100)
		Me.tabTree.Location = New System.Drawing.Point(212, 6)
		Me.tabTree.Size = New System.Drawing.Size(200, 100)
		Me.tabXML.Location = New System.Drawing.Point(418, 6)
		Me.tabXML.Size = New System.Drawing.Size(200, 100)
		Me.tabDiagram.Location = New System.Drawing.Point(624, 6)
		Me.tabDiagram.Size = New System.Drawing.Size(200, 100)
		Me.Label1.Location = New System.Drawing.Point(6, 9)
		Me.txtHTMLXPath.Location = New System.Drawing.Point(60, 6)
		Me.txtHTMLXPath.Size = New System.Drawing.Size(500, 21)
		Me.btnCopyHTMLXPath.Location = New System.Drawing.Point(570, 5)
		Me.btnCopyHTMLXPath.Size = New System.Drawing.Size(75, 23)
		Me.btnOpenHTMLXPath.Location = New System.Drawing.Point(650, 5)
		Me.btnOpenHTMLXPath.Size = New System.Drawing.Size(75, 23)
		Me.lblXPath.Location = New System.Drawing.Point(6, 9)
		Me.txtDiagramXPath.Location = New System.Drawing.Point(60, 6)
		Me.txtDiagramXPath.Size = New System.Drawing.Size(500, 21)
		Me.btnCopyXPath.Location = New System.Drawing.Point(570, 5)
		Me.btnCopyXPath.Size = New System.Drawing.Size(75, 23)
		Me.btnOpenXPath.Location = New System.Drawing.Point(650, 5)
		Me.btnOpenXPath.Size = New System.Drawing.Size(75, 23)
		'
		'Form
		'
		Me.ClientSize = New System.Drawing.Size(900, 650)
		Me.Controls.Add(Me.tabView)
		Me.Controls.Add(Me.pnlURL)
		Me.Controls.Add(Me.NewWindowTitleBar)
		Me.Controls.Add(Me.ToolStrip)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.pnlStatus)
		Me.Controls.Add(Me.StatusBarStrip)
		Me.MainMenuStrip = Me.MainMenu1
		Me.Name = "WebscrapeDesignForm"
		Me.Text = "Web Scrape Designer"
		Me.HTMLContextMenuStrip.ResumeLayout(False)
		Me.HTMLContextMenuStrip.PerformLayout()
		Me.TextContextMenuStrip.ResumeLayout(False)
		Me.TextContextMenuStrip.PerformLayout()
		Me.tabXML.ResumeLayout(False)
		Me.pnlHTMLXPath.ResumeLayout(False)
		Me.pnlURL.ResumeLayout(False)
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.tabDiagram.ResumeLayout(False)
		Me.tabTree.ResumeLayout(False)
		Me.tabHTML.ResumeLayout(False)
		Me.tabView.ResumeLayout(False)
		Me.pnlDiagramXPath.ResumeLayout(False)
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
	''' Every Friend WithEvents field below is assigned once in InitializeComponent, and the Handles
	''' clauses further down bind to whatever instance each field holds. This menu strip becomes the
	''' form's MainMenuStrip and carries File, Edit, View, Data, Tools and Help in that order.
	''' </summary>
	Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' CheckOnClick is True, so the menu item flips Checked before it raises Click. mnuView_Click
	''' therefore reads the new state: the first click checks the item and hides the status bar, and
	''' the second unchecks it and shows the bar again.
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
	Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
	Friend WithEvents DocumentLengthToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
	Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
	Friend WithEvents pnlStatus As System.Windows.Forms.Panel
	''' <summary>
	''' The handlers use this label as the form's status line. It shows "Error: " plus the exception
	''' message when a scrape fails, "Scraped " plus the address, or "Saved " plus the file path,
	''' and it is cleared when the page is closed.
	''' </summary>
	Friend WithEvents lblDataFilter As System.Windows.Forms.Label
	''' <summary>
	''' Both buttons dock Right inside pnlStatus, and controls added later dock first. btnCancel,
	''' added last, takes the rightmost slot, btnOK sits to its left, and lblDataFilter, added first
	''' and docked Fill, takes what remains.
	''' </summary>
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The Flow layout style lets the toolbar's buttons wrap onto further rows when the window is
	''' too narrow to hold them on one line.
	''' </summary>
	Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
	Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents _btnProperties As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' This list is the toolbar's ImageList, but every toolbar button has DisplayStyle set to Text.
	''' No image from this list is drawn unless a button's DisplayStyle changes.
	''' </summary>
	Friend WithEvents imlSmall As System.Windows.Forms.ImageList
	Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' After a successful scrape this label shows the scraped address rather than a file name.
	''' Closing the page or choosing New clears it.
	''' </summary>
	Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents CopyFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CopyTreeSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnOpenWebPage As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnCloseWebPage As System.Windows.Forms.ToolStripButton
	Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileOpenWebPage As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileCloseWebpage As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents FilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ClearFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuDataExport As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDataExportXML As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDataExportSeparator As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' This list is assigned as XmlDataTree's ImageList, so any image index that tree nodes use
	''' refers to this list.
	''' </summary>
	Friend WithEvents imlDataTree As System.Windows.Forms.ImageList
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
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuViewDataTree As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuViewDataTreeSeparator As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' The bar docks Top in the Tree tab and is added after XmlDataTree, so it docks first at the
	''' top and the Fill-docked tree takes the space below it.
	''' </summary>
	Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
	Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' This menu is attached to XsdDiagramCtl as its ContextMenuStrip, so it opens on a right click
	''' over the diagram.
	''' </summary>
	Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' A separator rather than a menu item, so it offers no Click event to handle.
	''' </summary>
	Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents pnlDiagramXPath As System.Windows.Forms.Panel
	Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
	Friend WithEvents txtDiagramXPath As System.Windows.Forms.TextBox
	Friend WithEvents lblXPath As System.Windows.Forms.Label
	Friend WithEvents mnuViewSchemaSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuViewDataXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DiagramCopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
	Friend WithEvents BackToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ForwardToolStripButton As System.Windows.Forms.ToolStripButton
	''' <summary>
	''' The pages are added as HTML, Tree, XML and Diagram, and that is their tab order. The form
	''' adds tabView first and the Top and Bottom strips after it. Since later controls dock first,
	''' the menu, toolbar, title bar and URL panel stack from the top, the status strip and
	''' pnlStatus stack from the bottom, and tabView fills the space between them.
	''' </summary>
	Friend WithEvents tabView As System.Windows.Forms.TabControl
	Friend WithEvents tabHTML As System.Windows.Forms.TabPage
	Friend WithEvents tabTree As System.Windows.Forms.TabPage
	''' <summary>
	''' A successful scrape passes m_xmlDocument to this tree, and closing the page passes Nothing.
	''' Selecting a node fills txtHTMLXPath through XmlDataTree_AfterSelect.
	''' </summary>
	Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
	Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
	Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
	''' <summary>
	''' TableLayoutPanel2 has one column, so the three Controls.Add calls fill rows 0, 1 and 2 in
	''' order. The diagram takes the 100 percent row, pnlDiagramXPath the 34 pixel row and lblHR the
	''' 2 pixel rule.
	''' </summary>
	Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
	Friend WithEvents pnlURL As System.Windows.Forms.Panel
	Friend WithEvents btnURL As System.Windows.Forms.Button
	''' <summary>
	''' Text holds the address that Go reads. Items is the history of successfully scraped
	''' addresses, newest at index 0, and Back and Forward step through it by index.
	''' </summary>
	Friend WithEvents cboURL As System.Windows.Forms.ComboBox
	Friend WithEvents lblURL As System.Windows.Forms.Label
	Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents pnlHTMLXPath As System.Windows.Forms.Panel
	Friend WithEvents btnCopyHTMLXPath As System.Windows.Forms.Button
	''' <summary>
	''' XmlDataTree_AfterSelect and ExtractLinks_Click write this box. The copy and open handlers
	''' read it for every sender except the diagram panel's own buttons.
	''' </summary>
	Friend WithEvents txtHTMLXPath As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblHR As System.Windows.Forms.Label
	Friend WithEvents btnExecute As System.Windows.Forms.ToolStripButton
	Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents findToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tabXML As System.Windows.Forms.TabPage
	''' <summary>
	''' After each successful scrape this editor holds the document's OuterXml as one string. The
	''' Edit, Find and print handlers all act on this text, not on the tree.
	''' </summary>
	Friend WithEvents XmlDataResults As ICSharpCode.XmlEditor.XmlEditorControl
	Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TextFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' This menu is the browser's ContextMenuStrip. Its Back and Forward items share
	''' BackForward_Click with the toolbar buttons, and its Copy, Select All and Find items go to
	''' mnuEdit_Click.
	''' </summary>
	Friend WithEvents HTMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents HTMLCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents HTMLSelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents HTMLFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ViewSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents XPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents HTMLBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents HTMLForwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents HTMLElementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents XQueryDesignerToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents XQueryToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' Despite its name this is a ToolStripMenuItem, so casting it to ToolStripButton fails at
	''' run time.
	''' </summary>
	Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents SaveXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents HTMLCopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Also a ToolStripMenuItem rather than a ToolStripButton, whatever its name says.
	''' </summary>
	Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The scrape sets DocumentText to the root element's XML, not to the page's original HTML. Any
	''' exception from that assignment is swallowed, so the browser pane can be left showing an
	''' earlier page.
	''' </summary>
	Friend WithEvents WebBrowser1 As MIROVAN.ContentEditor.HTMLEditorBase
	Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
	Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' This label is docked Top at a fixed 24 pixel height. AutoSize is set to True and then to
	''' False, so the False setting is the one that holds.
	''' </summary>
	Friend WithEvents NewWindowTitleBar As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolsItemExtractEmails As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolsItemExtractLinks As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuFileSaveHTML As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents HTMLSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExtractEmailsToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ExtractLinksToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btnOpenHTMLXPath As System.Windows.Forms.Button
	Friend WithEvents DiagramOpenXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btnOpenXPath As System.Windows.Forms.Button

	Dim MRU As MRUFileManager
	''' <summary>
	''' Dim at class level is Private. The string starts as Nothing: the Visual Basic = operator
	''' treats Nothing and "" as equal, but calling a member such as Length on it throws.
	''' </summary>
	Dim m_sFilename As String
	''' <summary>
	''' Starts False, so a window that has not yet been edited counts as unchanged. Every
	''' Boolean flag declared below also starts False until set.
	''' </summary>
	Dim m_bDirty As Boolean
	Dim m_bOpening As Boolean
	Dim m_sDefaultFileExt As String

	''' <summary>
	''' Both fields start as Nothing, so printing code has to assign them before they are first
	''' used.
	''' </summary>
	Private m_PrintDocument As Printing.PrintDocument
	Private m_PrinterSettings As Printing.PrinterSettings
	''' <summary>
	''' A field initializer, so the report exists before any handler runs, and mnuFilePrint_Click
	''' never has to test it for Nothing.
	''' </summary>
	Private m_PrintReport As New MIROVAN.EnhControls.TextReport()
	''' <summary>
	''' Field and type share one name, so inside this class the bare name DataExportForm in an
	''' expression denotes this field. Being WithEvents, any new instance assigned here takes
	''' over the handlers bound with Handles DataExportForm.
	''' </summary>
	Friend WithEvents DataExportForm As DataExportForm

	''' <summary>
	''' A single field, so at most one search form is referenced at a time. It is Nothing until
	''' assigned.
	''' </summary>
	Private m_frmSearchText As frmSearchText

	''' <summary>
	''' Handlers declared with Handles SelectionManager fire only for the instance this field
	''' currently holds. Assigning another instance moves them to it.
	''' </summary>
	Friend WithEvents SelectionManager As ICSharpCode.TextEditor.Document.SelectionManager

	Private m_bEditDocumentActionChanged As Boolean
	Private m_bDeletingSelectAll As Boolean
	Private m_sCurrentDir As String

	Dim m_bHTMLBeingNavigated As Boolean
	Dim m_bHTMLNavigationError As Boolean

	Dim m_bDesignDocumentXSDChanged As Boolean

	Private m_XMLSchema As XmlSchema
	''' <summary>
	''' The array stays Nothing until assigned, so For Each over it or reading its Length
	''' throws. An assigned array with no elements loops zero times instead.
	''' </summary>
	Private m_SchemaElements() As XmlQualifiedName
	Private m_bSchemaSelectAll As Boolean
	Private m_Diagram As Diagram
	Private m_Schema As Schema
	Private m_DiagramPrinter As DiagramPrinter
	''' <summary>
	''' Rectangle is a structure, so it starts as Rectangle.Empty with every member zero.
	''' Assignment copies the value, so changing a copy leaves this field as it was.
	''' </summary>
	Private m_rectXSDDiagramSection As Rectangle
	Private m_renderer As DiagramGdiRenderer

	''' <summary>
	''' Through IDictionary the indexer throws KeyNotFoundException for an absent key, while
	''' TryGetValue returns False. Use the latter where a name may not be present.
	''' </summary>
	Private m_schemaObjects As IDictionary(Of String, XSDObject)
	Private m_DiagramItem As DiagramItem

	''' <summary>
	''' Because this field is WithEvents, assigning another HtmlDocument moves every handler
	''' declared with Handles CurrentDocument onto the new document and detaches it from the old
	''' one. Assigning Nothing detaches them all.
	''' </summary>
	Friend WithEvents CurrentDocument As HtmlDocument
	Private m_bShiftKeyActivated As Boolean
	Private m_bControlKeyActivated As Boolean

	''' <summary>
	''' Nothing until assigned, so any member read on it before then throws
	''' NullReferenceException.
	''' </summary>
	Private m_xmlDocument As XmlDocument

	Private m_sImportDirectory As String
	Private m_sDataURI As String

	Private m_ds As DataNamespace

	''' <summary>
	''' Both strings start as Nothing rather than "", and compare the same way as m_sFilename.
	''' </summary>
	Private m_sConnectionURI As String
	Private m_sCurrentURL As String

	Private m_bStopRequested As Boolean
	''' <summary>
	''' Takes a file picked from the recent files list as the form's file.
	''' </summary>
	Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
		' Only the name is stored here. No file is read, and mnuFileSave_Click still asks for its
		' path through its own dialog.
		m_sFilename = fileName
	End Sub

	''' <summary>
	''' Go: the page of the address is scraped by the crawler and shown as HTML, as its XML and as
	''' the XML tree; an error goes to the status.
	''' </summary>
	Private Sub btnURL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnURL.Click, btnOpenWebPage.Click, mnuFileOpenWebPage.Click, RefreshToolStripButton.Click, mnuViewRefresh.Click, btnExecute.Click, RefreshXMLTreeViewContextMenu.Click
		' Surrounding blanks are trimmed, so an entry of only spaces becomes "" and the method
		' returns before the status line or the current page changes.
		Dim address As String = cboURL.Text.Trim
		If address = "" Then Return
		Try
			' With MaxPagesToCrawl = 1 only the start page is fetched. The crawl runs on the
			' calling thread, so the window does not respond until it returns. New Uri needs an
			' absolute address: "example.com" without a scheme throws UriFormatException, which
			' the Catch below reports as "Error: " plus its message.
			Dim result As Abot.Poco.CrawlResult = New Abot.Crawler.PoliteWebCrawler(New Abot.Poco.CrawlConfiguration With {.MaxPagesToCrawl = 1}).Crawl(New Uri(address))
			' A crawl-level failure is rethrown so that it reaches the same Catch and the status
			' line as every other failure in this block.
			If result.ErrorOccurred Then Throw result.ErrorException
			' A failure fetching the single page shows up as that page's WebException rather than
			' as ErrorOccurred, so it is checked separately. If the crawled list is empty,
			' indexing it throws, and the same Catch reports that too.
			If result.CrawledPages(0).WebException IsNot Nothing Then Throw result.CrawledPages(0).WebException
			m_xmlDocument = New XmlDocument
			' The converter's string must be well-formed XML. Otherwise LoadXml throws
			' XmlException, and its message goes to the status line.
			m_xmlDocument.LoadXml(MIROVAN.DataAssetEngine.DataConvertor.HTML.HTMLToXML(result.CrawledPages(0).HtmlDocument))
		Catch ex As Exception
			' Returning here leaves the tree, the XML text, the address list and m_sCurrentURL as
			' they were before this attempt.
			lblDataFilter.Text = "Error: " & ex.Message
			Return
		End Try
		' The current address changes only after a successful load, and Back and Forward use it as
		' their starting index.
		m_sCurrentURL = address
		' New addresses go in at index 0, so the list runs newest first. Contains stops
		' duplicates, so a revisited address keeps its old place. For example, visiting A, then B,
		' then A again leaves [B, A] with A still at index 1.
		If Not cboURL.Items.Contains(address) Then cboURL.Items.Insert(0, address)
		' The tree and the text view get the same document, so they always show one scrape.
		XmlDataTree.XmlDocument = m_xmlDocument
		XmlDataResults.Text = m_xmlDocument.OuterXml
		FileNameStatusLabel.Text = address
		lblDataFilter.Text = "Scraped " & address
		Try
			' DocumentElement cannot be Nothing here, because LoadXml succeeded and well-formed
			' XML has a root element.
			WebBrowser1.DocumentText = m_xmlDocument.DocumentElement.OuterXml
		Catch ex As Exception
			' Without a browser engine the page shows only as its XML and tree.
		End Try
	End Sub

	''' <summary>
	''' The path of the node selected in the page's tree shows in the XPath box.
	''' </summary>
	Private Sub XmlDataTree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles XmlDataTree.AfterSelect
		' A leaf with a parent is treated as that parent's text, while any other node uses itself.
		' A root with no children has no parent, so it keeps its own path and gets no text() step.
		Dim node As TreeNode = If(e.Node.Nodes.Count = 0 AndAlso e.Node.Parent IsNot Nothing, e.Node.Parent, e.Node)
		' FullPath joins node texts with the tree's PathSeparator, so the result reads as XPath
		' only when that separator is "/". With "/", a leaf under html, body and p gives
		' "/html/body/p/text()", and selecting p itself, which has children, gives "/html/body/p".
		txtHTMLXPath.Text = "/" & node.FullPath & If(node Is e.Node, "", "/text()")
	End Sub

	Private Sub btnCopyXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyHTMLXPath.Click, btnCopyXPath.Click, CopyXPathToolStripMenuItem.Click, HTMLCopyXPathToolStripMenuItem.Click
		' Only btnCopyXPath reads the diagram box. The other three senders, including the tree
		' menu's Copy XPath, copy the HTML XPath box.
		Dim box As TextBox = If(sender Is btnCopyXPath, txtDiagramXPath, txtHTMLXPath)
		' Clipboard.SetText throws ArgumentNullException for an empty string, so an empty box
		' copies nothing and leaves the clipboard as it was.
		If box.Text <> "" Then Clipboard.SetText(box.Text)
	End Sub

	''' <summary>
	''' Open: the XPath runs in the XQuery designer over the page's XML.
	''' </summary>
	Private Sub btnOpenXPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenHTMLXPath.Click, btnOpenXPath.Click, XQueryDesignerToolStripButton.Click, mnuDataOpenXQuery.Click, ToolsItemXQueryDesigner.Click, OpenXQueryTreeViewContextMenu.Click
		' Without a scraped page this returns silently. This happens before any scrape and again
		' after Close or New set the field to Nothing.
		If m_xmlDocument Is Nothing Then Return
		' The designer receives the XML as an OuterXml string, so later scrapes do not change what
		' an open designer works on.
		Dim designer As New XQueryDesignerForm With {.DataXML = m_xmlDocument.OuterXml}
		' As in btnCopyXPath_Click, only btnOpenXPath reads the diagram box. The toolbar, Data,
		' Tools and tree menu senders all take the HTML box.
		designer.txtCommandText.Text = If(sender Is btnOpenXPath, txtDiagramXPath, txtHTMLXPath).Text
		designer.Show(Me)
		' PerformClick raises Click only when the button can be selected, which needs the form to
		' be visible. That is why this call comes after Show.
		designer.btnExecute.PerformClick()
	End Sub

	''' <summary>
	''' Back and Forward go to the page before or after the current one in the address list (the
	''' newest first).
	''' </summary>
	Private Sub BackForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BackToolStripButton.Click, ForwardToolStripButton.Click, HTMLBackToolStripMenuItem.Click, HTMLForwardToolStripMenuItem.Click
		' The list is newest first, so Back adds 1 to move to an older address and Forward
		' subtracts 1. With items [C, B, A] and B current at index 1, Back gives 2, which is A,
		' and Forward gives 0, which is C.
		Dim index As Integer = cboURL.Items.IndexOf(m_sCurrentURL) + If(sender Is BackToolStripButton OrElse sender Is HTMLBackToolStripMenuItem, 1, -1)
		' Stepping past either end does nothing: Forward from the newest entry gives -1, and Back
		' from the oldest gives Count.
		If index < 0 OrElse index >= cboURL.Items.Count Then Return
		cboURL.Text = CStr(cboURL.Items(index))
		' The chosen text is loaded through the normal Go path. The address is already in the
		' list, so the Contains check keeps the order fixed while moving back and forth, and
		' m_sCurrentURL moves to the new address only if the load succeeds.
		btnURL_Click(sender, e)
	End Sub

	''' <summary>
	''' Extract Links: the addresses the page links to, in the XQuery designer over the page.
	''' </summary>
	Private Sub ExtractLinks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExtractLinksToolStripButton.Click, ToolsItemExtractLinks.Click
		' This overwrites any XPath already in the HTML box.
		txtHTMLXPath.Text = "//a/@href"
		' Passing btnOpenHTMLXPath as the sender makes the open handler read the HTML box that was
		' just set, and not the diagram box.
		btnOpenXPath_Click(btnOpenHTMLXPath, e)
	End Sub

	''' <summary>
	''' Save: the page's XML to a file.
	''' </summary>
	Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click, TextSaveToolStripMenuItem.Click, HTMLSaveToolStripMenuItem.Click, SaveXMLTreeViewContextMenu.Click, mnuDataExportXML.Click
		If m_xmlDocument Is Nothing Then Return
		' The filter string pairs a label with a pattern, separated by "|", so the dialog offers
		' two choices: XML files and all files.
		Using dlg As New SaveFileDialog With {.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"}
			' Any result other than OK, such as cancelling or closing the dialog, leaves without
			' writing a file.
			If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
			m_xmlDocument.Save(dlg.FileName)
			lblDataFilter.Text = "Saved " & dlg.FileName
		End Using
	End Sub

	''' <summary>
	''' Close Web Page (and New) empties the page's XML, its tree and the XPath; the address list
	''' stays for Back and Forward.
	''' </summary>
	Private Sub btnCloseWebPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCloseWebPage.Click, mnuFileCloseWebpage.Click, mnuFileNew.Click, NewToolStripButton.Click
		' With the document gone, Open, XML Editor and Save all return early until the next
		' successful scrape.
		m_xmlDocument = Nothing
		' cboURL.Items is left untouched, so the address history survives for Back and Forward.
		m_sCurrentURL = Nothing
		cboURL.Text = ""
		XmlDataTree.XmlDocument = Nothing
		XmlDataResults.Text = ""
		txtHTMLXPath.Text = ""
		FileNameStatusLabel.Text = ""
		lblDataFilter.Text = ""
	End Sub

	''' <summary>
	''' Copy, Select All and Find act on the page's XML text; on the HTML page, on the browser's.
	''' </summary>
	Private Sub mnuEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click, TextCopyToolStripMenuItem.Click, mnuEditSelectAll.Click, TextSelectToolStripMenuItem.Click, findToolStripMenuItem.Click, TextFindToolStripMenuItem.Click, FindXMLTreeViewContextMenu.Click, HTMLCopyToolStripMenuItem.Click, CopyToolStripButton.Click, HTMLSelectAllToolStripMenuItem.Click, HTMLFindToolStripMenuItem.Click
		' Select Case True runs the first Case that has any listed sender matching. The three find
		' items for the XML text and the tree's Find XML match no Case and fall through to Case
		' Else.
		Select Case True
			Case sender Is mnuEditCopy, sender Is TextCopyToolStripMenuItem : XmlDataResults.Copy()
			Case sender Is mnuEditSelectAll, sender Is TextSelectToolStripMenuItem : XmlDataResults.SelectAll()
			Case sender Is HTMLCopyToolStripMenuItem, sender Is CopyToolStripButton : WebBrowser1.Copy()
			Case sender Is HTMLSelectAllToolStripMenuItem : WebBrowser1.SelectAll()
			Case sender Is HTMLFindToolStripMenuItem : WebBrowser1.ShowFind()
			' Each click creates a new find form bound to the XML editor, so repeated clicks open
			' several windows.
			Case Else : Dim find As New frmFindText() With {.TextEditor = XmlDataResults} : find.Show(Me)
		End Select
	End Sub

	''' <summary>
	''' The page's XML text through the text report's page setup, print preview and print.
	''' </summary>
	Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilePageSetup.Click, mnuFilePrint.Click, PrintToolStripButton.Click, TextPrintToolStripMenuItem.Click, mnuFilePrintPreview.Click, PrintPreviewToolStripButton.Click, TextPreviewToolStripMenuItem.Click
		' All seven senders share this one call. The sender is passed along unchanged, so what
		' separates page setup, print and preview is decided inside PrintText.
		m_PrintReport.PrintText(XmlDataResults.Text, sender)
	End Sub

	''' <summary>
	''' The page's tree: Expand and Collapse open or close the chosen node, Expand All and Collapse
	''' All the whole tree; Copy Selected Text and Copy Node XML take the chosen node's text or XML.
	''' </summary>
	Private Sub XmlDataTree_MenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExpandXMLTreeViewContextMenu.Click, ExpandAllXMLTreeViewContextMenu.Click, CollapseXMLTreeViewContextMenu.Click, CollapseAllXMLTreeViewContextMenu.Click, CopySelectedTextToolStripMenuItem.Click, CopyNodeXMLToolStripMenuItem.Click
		' The tree and the clicked item are handed on together, and which of the six commands runs
		' is decided by TreeCommand from the sender.
		EditCommands.TreeCommand(XmlDataTree, sender)
	End Sub

	Private Sub PrintXMLTreeViewContextMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintXMLTreeViewContextMenu.Click, PrintPreviewXMLTreeViewContextMenu.Click
		' The XML tree through the control printing's print and print preview.
		Dim printing As New MIROVAN.EnhControls.ControlPrinting()
		' Only the Print item prints directly; the other sender, Print Preview XML, opens a
		' preview of the tree.
		If sender Is PrintXMLTreeViewContextMenu Then printing.Print(XmlDataTree) Else printing.PrintPreview(XmlDataTree)
	End Sub

	''' <summary>
	''' XML Editor (and the tree's Open XML) opens the page's XML in the XML explorer.
	''' </summary>
	Private Sub ToolsItemXMLEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsItemXMLEditor.Click, OpenXMLTreeViewContextMenu.Click
		If m_xmlDocument Is Nothing Then Return
		' As in btnOpenXPath_Click, the explorer gets a string copy of the current XML and not the
		' document object.
		Dim explorer As New XMLExplorerForm With {.DataXML = m_xmlDocument.OuterXml}
		explorer.Show(Me)
	End Sub

	Private Sub mnuView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewDataTree.Click, mnuViewDataXML.Click, mnuViewHideStatusBar.Click
		' These are three separate If tests, not a chain, but the senders are distinct, so exactly
		' one of them applies to each click.
		If sender Is mnuViewDataTree Then tabView.SelectedTab = tabTree
		If sender Is mnuViewDataXML Then tabView.SelectedTab = tabXML
		' This relies on CheckOnClick having already flipped Checked, so a checked item means the
		' bar is hidden.
		If sender Is mnuViewHideStatusBar Then StatusBarStrip.Visible = Not mnuViewHideStatusBar.Checked
	End Sub

	Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click, mnuHelpHardwareID.Click
		' Only About and Hardware ID are wired here, so every sender other than mnuHelpAbout shows
		' the hardware ID.
		If sender Is mnuHelpAbout Then ISetup.ShowAbout() Else ISetup.ShowHardwareID()
	End Sub

	''' <summary>
	''' OK closes the window with DialogResult OK for its caller; Cancel and Exit close it.
	''' </summary>
	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
		' For a form opened with ShowDialog, setting DialogResult alone ends the modal loop. The
		' Close call also closes the form when it was opened with Show, where setting DialogResult
		' does not close it.
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub

	''' <summary>
	''' Exit on the menu and on the toolbar returns the same Cancel result as the Cancel button.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click, mnuFileExit.Click, ExitToolStripButton.Click
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub

End Class
