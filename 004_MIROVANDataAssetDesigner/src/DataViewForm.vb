Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Imports System.Data.SqlClient

Imports System.Drawing
Imports System.Drawing.Design

Imports System.Windows.Forms
Imports System.Windows.Forms.Design


Imports MIROVAN.Common.CommonTools
Imports MIROVAN.FileInfoTools

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.Common.ConvTools
Imports MIROVAN.Common.StringTools

Imports MIROVAN.EnhControls

Imports MIROVAN.ContentEditor

Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine.IO

Imports MIROVAN.ContentConvertor.Serializers

Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.Settings


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DataViewForm
Inherits System.Windows.Forms.Form
Implements IMRUClient

    ''' <summary>
    ''' Holds the components built with Me.components in InitializeComponent: bindingSource, the
    ''' four ContextMenuStrips and both ImageLists. Passing the container to those constructors adds
    ''' each one to it, so disposing the container disposes them. Controls placed on the form are
    ''' owned through their parents' Controls collections instead.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewAutoSizeSeparator = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ItemsCountToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ComputerNameToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.mnuViewAutoSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewAutoSizeColumnHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewAutoSizeCellWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridContextMenuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.mnuDataFilters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataClearFilters = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ExecuteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClearFiltersToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.ResultTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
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
        Me.DataGridContextMenuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditGridContextStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViewCustomSizeCellWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridContextMenuExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuExportJSon = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridContextMenuExportXLSX = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFilterTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportJSon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportXLSX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataExportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DataTableResultsGrid = New ADGV.AdvancedDataGridView()
        Me.lblHR = New System.Windows.Forms.Label()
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
        Me.mnuViewDataGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataTreeSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.XPathNavBar = New MIROVAN.EnhControls.XPathNavBar()
        Me.FilterListToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuDataExecute = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDataTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenXQueryTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewDataXML = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabView = New System.Windows.Forms.TabControl()
        Me.tabTree = New System.Windows.Forms.TabPage()
        Me.trvSchema = New System.Windows.Forms.TreeView()
        Me.tabDiagram = New System.Windows.Forms.TabPage()
        Me.DiagramContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DiagramOpenXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiagramCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.XsdDiagramCtl = New XSDDiagramCtl()
        Me.XmlDataTree = New MIROVAN.EnhControls.XMLTreeView()
        Me.mnuToolsMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXMLEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsItemDataNamespace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsItemXQueryDesigner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataFilterSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataOpenXQuery = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.SaveTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpTitleBar = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleBar1 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDataXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveDataXMLTreeViewContextMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDataExecuteSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu1.SuspendLayout()
        Me.StatusBarStrip.SuspendLayout()
        Me.DataGridContextMenu.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.ResultTableLayoutPanel.SuspendLayout()
        Me._mnuTree.SuspendLayout()
        Me.XMLDataTreeContextMenuStrip.SuspendLayout()
        Me.tabView.SuspendLayout()
        Me.tabTree.SuspendLayout()
        Me.tabDiagram.SuspendLayout()
        Me.DiagramContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlXPath.SuspendLayout()
        Me.tlpTitleBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuData, Me.mnuToolsMain, Me.mnuHelp})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.Top
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.OpenCloseToolStripSeparator, Me.mnuFileOpenDataSource, Me.mnuFileCloseDataSource, Me.ConnectToolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.FileNewOpenToolStripSeparator, Me.mnuFilePageSetup, Me.mnuFilePrint, Me.mnuFilePrintPreview, Me.ToolStripSeparator3, Me.mnuFileProperties, Me.mnuFileRecentSeperator, Me.mnuFileRecent, Me.ToolStripSeparator7, Me.mnuFileExit})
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
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewDataGrid, Me.mnuViewDataTree, Me.mnuViewDataXML, Me.mnuViewDataXSD, Me.mnuViewDataXSDDiagrams, Me.mnuViewSchemaSeparator, Me.mnuViewAutoSize, Me.mnuViewAutoSizeSeparator, Me.mnuViewHideStatusBar, Me.mnuViewDataTreeSeparator, Me.mnuViewRefresh, Me._mnuView_12})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "View"
        '
        'mnuViewAutoSizeSeparator
        '
        Me.mnuViewAutoSizeSeparator.Name = "mnuViewAutoSizeSeparator"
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
        Me.StatusBarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.ItemsCountToolStripStatusLabel, Me.DataNameToolStripStatusLabel, Me.ComputerNameToolStripStatusLabel})
        Me.StatusBarStrip.Name = "StatusBarStrip"
        Me.StatusBarStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        '
        'ItemsCountToolStripStatusLabel
        '
        Me.ItemsCountToolStripStatusLabel.Name = "ItemsCountToolStripStatusLabel"
        Me.ItemsCountToolStripStatusLabel.Text = "Items: 0"
        '
        'DataNameToolStripStatusLabel
        '
        Me.DataNameToolStripStatusLabel.Name = "DataNameToolStripStatusLabel"
        Me.DataNameToolStripStatusLabel.Text = "Data Name"
        '
        'ComputerNameToolStripStatusLabel
        '
        Me.ComputerNameToolStripStatusLabel.Name = "ComputerNameToolStripStatusLabel"
        Me.ComputerNameToolStripStatusLabel.Text = "Computer Name"
        '
        'bindingSource
        '
        '
        'mnuViewAutoSize
        '
        Me.mnuViewAutoSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewAutoSizeColumnHeader, Me.mnuViewAutoSizeCellWidth, Me.mnuViewCustomSizeCellWidth})
        Me.mnuViewAutoSize.Name = "mnuViewAutoSize"
        Me.mnuViewAutoSize.Text = "Auto Size"
        '
        'mnuViewAutoSizeColumnHeader
        '
        Me.mnuViewAutoSizeColumnHeader.Name = "mnuViewAutoSizeColumnHeader"
        Me.mnuViewAutoSizeColumnHeader.Text = "Column Header"
        '
        'mnuViewAutoSizeCellWidth
        '
        Me.mnuViewAutoSizeCellWidth.Name = "mnuViewAutoSizeCellWidth"
        Me.mnuViewAutoSizeCellWidth.Text = "Cell Width"
        '
        'DataGridContextMenu
        '
        Me.DataGridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataGridContextMenuAddRow, Me.DataGridContextMenuEditRow, Me.DataGridContextMenuDeleteRow, Me.EditGridContextStripSeparator, Me.DataGridContextMenuCopy, Me.DataGridContextMenuSelectAll, Me.ToolStripSeparator29, Me.ExecuteContextMenuItem, Me.RefreshDataToolStripMenuItem, Me.ToolStripSeparator10, Me.DataGridContextMenuExport, Me.ToolStripSeparator30, Me.DataGridContextMenuPrint, Me.DataGridContextMenuPrintPreview, Me.ToolStripSeparator31, Me.ToolStripMenuItem12})
        Me.DataGridContextMenu.Name = "DataGridContextMenu"
        '
        'DataGridContextMenuExport
        '
        Me.DataGridContextMenuExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataGridContextMenuExportXML, Me.DataGridContextMenuExportCSV, Me.DataGridContextMenuExportJSon, Me.DataGridContextMenuExportXLSX})
        Me.DataGridContextMenuExport.Name = "DataGridContextMenuExport"
        Me.DataGridContextMenuExport.Text = "Export"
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
        Me.pnlStatus.Height = 32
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
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataExecute, Me.mnuDataExecuteSeparator, Me.mnuDataFilterSeparator, Me.mnuDataFilters, Me.mnuDataClearFilters, Me.ToolStripSeparator14, Me.mnuDataOpenXQuery, Me.mnuDataExportSeparator, Me.mnuDataExport})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Text = "Data"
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
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.SaveToolStripSeparator, Me.btnOpenDataSource, Me.btnCloseDataSource, Me.ConnectionToolStripSeparator, Me.ExecuteToolStripButton, Me.ExecuteToolStripSeparator, Me.FilterListToolStripButton, Me.ClearFiltersToolStripButton, Me.FilterToolStripSeparator, Me.DataExportToolStripButton, Me.ExportToolStripSeparator, Me.RefreshToolStripButton, Me._btnProperties, Me.PropertiesToolStripSeparator, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.PrintToolStripSeparator, Me.ExitToolStripButton})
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
        'ExecuteToolStripButton
        '
        Me.ExecuteToolStripButton.Name = "ExecuteToolStripButton"
        Me.ExecuteToolStripButton.Text = "Execute"
        Me.ExecuteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ClearFiltersToolStripButton
        '
        Me.ClearFiltersToolStripButton.Name = "ClearFiltersToolStripButton"
        Me.ClearFiltersToolStripButton.Text = "Clear Filters"
        Me.ClearFiltersToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tabView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlData)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Size = New System.Drawing.Size(940, 480)
        Me.SplitContainer1.SplitterDistance = 300
        '
        'pnlData
        '
        Me.pnlData.Controls.Add(Me.ResultTableLayoutPanel)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'ResultTableLayoutPanel
        '
        Me.ResultTableLayoutPanel.Controls.Add(Me.DataTableResultsGrid)
        Me.ResultTableLayoutPanel.Name = "ResultTableLayoutPanel"
        Me.ResultTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultTableLayoutPanel.ColumnCount = 1
        Me.ResultTableLayoutPanel.RowCount = 1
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
        'DataGridContextMenuAddRow
        '
        Me.DataGridContextMenuAddRow.Name = "DataGridContextMenuAddRow"
        Me.DataGridContextMenuAddRow.Text = "Add Row"
        '
        'DataGridContextMenuEditRow
        '
        Me.DataGridContextMenuEditRow.Name = "DataGridContextMenuEditRow"
        Me.DataGridContextMenuEditRow.Text = "Edit Row"
        '
        'DataGridContextMenuDeleteRow
        '
        Me.DataGridContextMenuDeleteRow.Name = "DataGridContextMenuDeleteRow"
        Me.DataGridContextMenuDeleteRow.Text = "Delete Row"
        '
        'EditGridContextStripSeparator
        '
        Me.EditGridContextStripSeparator.Name = "EditGridContextStripSeparator"
        '
        'mnuViewCustomSizeCellWidth
        '
        Me.mnuViewCustomSizeCellWidth.Name = "mnuViewCustomSizeCellWidth"
        Me.mnuViewCustomSizeCellWidth.Text = "View Custom Size Cell Width"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'DataGridContextMenuExportXML
        '
        Me.DataGridContextMenuExportXML.Name = "DataGridContextMenuExportXML"
        Me.DataGridContextMenuExportXML.Text = "XML"
        '
        'DataGridContextMenuExportCSV
        '
        Me.DataGridContextMenuExportCSV.Name = "DataGridContextMenuExportCSV"
        Me.DataGridContextMenuExportCSV.Text = "CSV"
        '
        'DataGridContextMenuExportJSon
        '
        Me.DataGridContextMenuExportJSon.Name = "DataGridContextMenuExportJSon"
        Me.DataGridContextMenuExportJSon.Text = "JSon"
        '
        'DataGridContextMenuExportXLSX
        '
        Me.DataGridContextMenuExportXLSX.Name = "DataGridContextMenuExportXLSX"
        Me.DataGridContextMenuExportXLSX.Text = "XLSX"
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
        Me.mnuDataExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataExportXML, Me.mnuDataExportCSV, Me.mnuDataExportJSon, Me.mnuDataExportXLSX})
        Me.mnuDataExport.Name = "mnuDataExport"
        Me.mnuDataExport.Text = "Export"
        '
        'mnuDataExportXML
        '
        Me.mnuDataExportXML.Name = "mnuDataExportXML"
        Me.mnuDataExportXML.Text = "XML"
        '
        'mnuDataExportCSV
        '
        Me.mnuDataExportCSV.Name = "mnuDataExportCSV"
        Me.mnuDataExportCSV.Text = "CSV"
        '
        'mnuDataExportJSon
        '
        Me.mnuDataExportJSon.Name = "mnuDataExportJSon"
        Me.mnuDataExportJSon.Text = "JSon"
        '
        'mnuDataExportXLSX
        '
        Me.mnuDataExportXLSX.Name = "mnuDataExportXLSX"
        Me.mnuDataExportXLSX.Text = "XLSX"
        '
        'mnuDataExportSeparator
        '
        Me.mnuDataExportSeparator.Name = "mnuDataExportSeparator"
        '
        'DataTableResultsGrid
        '
        Me.DataTableResultsGrid.Name = "DataTableResultsGrid"
        Me.DataTableResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataTableResultsGrid.ContextMenuStrip = Me.DataGridContextMenu
        Me.DataTableResultsGrid.DataSource = Me.bindingSource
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
        'imlDataTree
        '
        '
        'XMLDataTreeContextMenuStrip
        '
        Me.XMLDataTreeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyDataTreeViewContextMenu, Me.CopyXPathToolStripMenuItem, Me.CopySelectedTextToolStripMenuItem, Me.CopyNodeXMLToolStripMenuItem, Me.ToolStripSeparator49, Me.FindXMLTreeViewContextMenu, Me.ToolStripSeparator50, Me.ExpandXMLTreeViewContextMenu, Me.ExpandAllXMLTreeViewContextMenu, Me.ToolStripSeparator51, Me.CollapseXMLTreeViewContextMenu, Me.CollapseAllXMLTreeViewContextMenu, Me.ToolStripSeparator52, Me.OpenTreeViewContextMenu, Me.ToolStripSeparator12, Me.SaveTreeViewContextMenu, Me.ToolStripSeparator36, Me.PrintXMLTreeViewContextMenu, Me.PrintPreviewXMLTreeViewContextMenu, Me.ToolStripSeparator53, Me.RefreshXMLTreeViewContextMenu, Me.ToolStripSeparator9, Me.ToolStripSeparator13, Me.ToolStripMenuItem2})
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
        'mnuViewDataGrid
        '
        Me.mnuViewDataGrid.Name = "mnuViewDataGrid"
        Me.mnuViewDataGrid.Text = "Data Grid"
        Me.mnuViewDataGrid.Checked = True
        '
        'mnuViewDataTree
        '
        Me.mnuViewDataTree.Name = "mnuViewDataTree"
        Me.mnuViewDataTree.Text = "Data Tree"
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
        'FilterListToolStripButton
        '
        Me.FilterListToolStripButton.Name = "FilterListToolStripButton"
        Me.FilterListToolStripButton.Text = "Filter"
        Me.FilterListToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'mnuDataExecute
        '
        Me.mnuDataExecute.Name = "mnuDataExecute"
        Me.mnuDataExecute.Text = "Execute"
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
        'tabView
        '
        Me.tabView.Controls.Add(Me.tabTree)
        Me.tabView.Controls.Add(Me.tabDiagram)
        Me.tabView.Name = "tabView"
        Me.tabView.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabTree
        '
        Me.tabTree.Controls.Add(Me.XmlDataTree)
        Me.tabTree.Controls.Add(Me.trvSchema)
        Me.tabTree.Controls.Add(Me.XPathNavBar)
        Me.tabTree.Controls.Add(Me.pnlXPath)
        Me.tabTree.Name = "tabTree"
        Me.tabTree.Text = "Tree"
        Me.tabTree.UseVisualStyleBackColor = True
        '
        'trvSchema
        '
        Me.trvSchema.Name = "trvSchema"
        Me.trvSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSchema.Visible = False
        Me.trvSchema.ContextMenuStrip = Me._mnuTree
        '
        'tabDiagram
        '
        Me.tabDiagram.Controls.Add(Me.TableLayoutPanel2)
        Me.tabDiagram.Name = "tabDiagram"
        Me.tabDiagram.Text = "Diagram"
        Me.tabDiagram.UseVisualStyleBackColor = True
        '
        'DiagramContextMenuStrip
        '
        Me.DiagramContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagramOpenXSDToolStripMenuItem, Me.ToolStripSeparator2, Me.DiagramExpandToolStripMenuItem, Me.expandOneLevelToolStripMenuItem, Me.DiagramZoomInStripMenuItem, Me.DiagramZoomOutStripMenuItem, Me.toolStripMenuItem3, Me.ToolStripMenuItem1, Me.saveDiagramToolStripMenuItem, Me.ToolStripSeparator22, Me.DiagramPrintToolStripMenuItem, Me.DiagramPrintPreviewToolStripMenuItem, Me.ToolStripSeparator1, Me.DiagramFindToolStripMenuItem, Me.ToolStripSeparator4, Me.DiagramRefreshToolStripMenuItem, Me.DiagramCancelToolStripMenuItem})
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
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.XsdDiagramCtl)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.RowCount = 1
        '
        'XsdDiagramCtl
        '
        Me.XsdDiagramCtl.Name = "XsdDiagramCtl"
        Me.XsdDiagramCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XsdDiagramCtl.ContextMenuStrip = Me.DiagramContextMenuStrip
        '
        'XmlDataTree
        '
        Me.XmlDataTree.Name = "XmlDataTree"
        Me.XmlDataTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XmlDataTree.ContextMenuStrip = Me.XMLDataTreeContextMenuStrip
        Me.XmlDataTree.ImageList = Me.imlDataTree
        '
        'mnuToolsMain
        '
        Me.mnuToolsMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsItemXMLEditor, Me.ToolsItemXQueryDesigner, Me.ToolStripSeparator43, Me.ToolsItemDataNamespace})
        Me.mnuToolsMain.Name = "mnuToolsMain"
        Me.mnuToolsMain.Text = "Tools"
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
        'mnuDataFilterSeparator
        '
        Me.mnuDataFilterSeparator.Name = "mnuDataFilterSeparator"
        '
        'mnuDataOpenXQuery
        '
        Me.mnuDataOpenXQuery.Name = "mnuDataOpenXQuery"
        Me.mnuDataOpenXQuery.Text = "Open XQuery"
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
        'SaveTreeViewContextMenu
        '
        Me.SaveTreeViewContextMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveDataTreeViewContextMenu, Me.SaveXMLTreeViewContextMenu, Me.SaveXQueryTreeViewContextMenu, Me.SaveDataXMLTreeViewContextMenu})
        Me.SaveTreeViewContextMenu.Name = "SaveTreeViewContextMenu"
        Me.SaveTreeViewContextMenu.Text = "Save"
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
        Me.TitleBar1.Text = "Data View"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'RefreshDataToolStripMenuItem
        '
        Me.RefreshDataToolStripMenuItem.Name = "RefreshDataToolStripMenuItem"
        Me.RefreshDataToolStripMenuItem.Text = "Refresh Data"
        '
        'ExecuteContextMenuItem
        '
        Me.ExecuteContextMenuItem.Name = "ExecuteContextMenuItem"
        Me.ExecuteContextMenuItem.Text = "Execute"
        '
        'ExecuteToolStripSeparator
        '
        Me.ExecuteToolStripSeparator.Name = "ExecuteToolStripSeparator"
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
        'SaveDataXMLTreeViewContextMenu
        '
        Me.SaveDataXMLTreeViewContextMenu.Name = "SaveDataXMLTreeViewContextMenu"
        Me.SaveDataXMLTreeViewContextMenu.Text = "Save Data XML"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'mnuDataExecuteSeparator
        '
        Me.mnuDataExecuteSeparator.Name = "mnuDataExecuteSeparator"
        Me.tabTree.Location = New System.Drawing.Point(6, 6)
        Me.tabTree.Size = New System.Drawing.Size(200, 100)
        Me.tabDiagram.Location = New System.Drawing.Point(212, 6)
        Me.tabDiagram.Size = New System.Drawing.Size(200, 100)
        '
        'Form
        '
        Me.ClientSize = New System.Drawing.Size(950, 650)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tlpTitleBar)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.StatusBarStrip)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "DataViewForm"
        Me.Text = "Data View"
        Me.tlpTitleBar.ResumeLayout(False)
        Me.pnlXPath.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.DiagramContextMenuStrip.ResumeLayout(False)
        Me.DiagramContextMenuStrip.PerformLayout()
        Me.tabDiagram.ResumeLayout(False)
        Me.tabTree.ResumeLayout(False)
        Me.tabView.ResumeLayout(False)
        Me.XMLDataTreeContextMenuStrip.ResumeLayout(False)
        Me.XMLDataTreeContextMenuStrip.PerformLayout()
        Me._mnuTree.ResumeLayout(False)
        Me._mnuTree.PerformLayout()
        Me.ResultTableLayoutPanel.ResumeLayout(False)
        Me.pnlData.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.DataGridContextMenu.ResumeLayout(False)
        Me.DataGridContextMenu.PerformLayout()
        Me.StatusBarStrip.ResumeLayout(False)
        Me.StatusBarStrip.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub


#Region "Main Menu and Forms Setup"
    ''' <summary>
    ''' Every control in this region is WithEvents, which Handles clauses require. Renaming one of
    ''' these fields breaks every Handles clause that names it at compile time. Assigning a new
    ''' instance at run time moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' InitializeComponent fills this drop-down with a single AddRange, and that array order is the
    ''' order on screen. Separators are items too, so moving a group of commands means moving its
    ''' separator inside the same array.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sits last in the File menu, after ToolStripSeparator7. ExitToolStripButton has the same text
    ''' but is a separate item, so each one needs its own wiring.
    ''' </summary>
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' CheckOnClick is True, so every click flips Checked before Click is raised. A handler should
    ''' read the new Checked value rather than toggle it again. InitializeComponent does not link
    ''' this item to StatusBarStrip.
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
    ''' Docked Bottom and added last to the form's Controls. Docking runs from the last control to
    ''' the first, so this strip takes the very bottom and pnlStatus sits just above it. Its labels,
    ''' in order, are FileNameStatusLabel, ItemsCount, DataName and ComputerName, which start as the
    ''' placeholders "File Name", "Items: 0", "Data Name" and "Computer Name".
    ''' </summary>
    Friend WithEvents StatusBarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ItemsCountToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' VB ignores case in names, so inside this class a bare BindingSource in an expression means
    ''' this field, not the type. Write the type with its namespace wherever the type itself is
    ''' meant.
    ''' </summary>
    Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' A submenu holding ColumnHeader, CellWidth and CustomSizeCellWidth. None of its three items
    ''' has CheckOnClick or Checked set in InitializeComponent.
    ''' </summary>
    Friend WithEvents mnuViewAutoSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeColumnHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeCellWidth As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Set as DataTableResultsGrid's ContextMenuStrip. Its sixteen entries run in this order: the
    ''' Add/Edit/Delete row group, Copy and Select All, Execute and Refresh Data, the Export
    ''' submenu, Print and Print Preview, and a final Cancel item.
    ''' </summary>
    Friend WithEvents DataGridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataGridContextMenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Its Text is "Cancel", and it is the last entry of DataGridContextMenu.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    ''' <summary>
    ''' Docked Bottom, 32 pixels high with Padding 3, so its children get 26 pixels of height. Its
    ''' children are added in the order lblDataFilter, btnOK, btnCancel and are docked in reverse.
    ''' btnCancel therefore lands at the far right, btnOK to its left, and the label fills the rest.
    ''' </summary>
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    ''' <summary>
    ''' AutoSize is set True and then False. The later assignment wins, so Dock Fill decides the
    ''' label's size, and its text stays left-aligned and vertically centered.
    ''' </summary>
    Friend WithEvents lblDataFilter As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataFilters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataClearFilters As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field has the same name as its type. An unqualified ToolStrip in an expression inside
    ''' this class therefore means this field, so reach the type through System.Windows.Forms.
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
    Friend WithEvents ExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ClearFiltersToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Panel1 holds tabView and Panel2 holds pnlData. Size is set to 940×480 before
    ''' SplitterDistance is set to 300, so the distance fits inside the width; with the default
    ''' 150-pixel width, 300 would be out of range. This control is added first to the form, so it
    ''' is docked last and fills whatever the menu, tool strip, title bar and status areas leave.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Holds ResultTableLayoutPanel, a one-column, one-row table whose only cell contains
    ''' DataTableResultsGrid docked Fill.
    ''' </summary>
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents ResultTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' ToolStrip.ImageList points to this list. However, every button on ToolStrip has DisplayStyle
    ''' Text and no image index set, so none of its images appear unless a button's DisplayStyle and
    ''' image are changed.
    ''' </summary>
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A drop-down button, so a click opens its four Save items. The same set of export formats
    ''' exists in two other places, under mnuDataExport and under DataGridContextMenuExport. A
    ''' ToolStripItem belongs to only one strip, so each list has its own item objects, and a new
    ''' format has to be added to each list separately.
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
    ''' InitializeComponent gives this item only the Text "Recent" and no drop-down items.
    ''' </summary>
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Set as trvSchema's ContextMenuStrip. It groups the two Copy items, the Filter and Clear
    ''' Filter items, Refresh Tree and the Properties item, and ends with a Cancel item.
    ''' </summary>
    Friend WithEvents _mnuTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTreeSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This button and mnuFileOpenDataSource share the text "Open Data Source", as
    ''' btnCloseDataSource and mnuFileCloseDataSource share "Close Data Source". They are distinct
    ''' objects, and InitializeComponent attaches no events, so an action meant for both must be
    ''' wired to each.
    ''' </summary>
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditGridContextStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The third item under mnuViewAutoSize, after ColumnHeader and CellWidth.
    ''' </summary>
    Friend WithEvents mnuViewCustomSizeCellWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The Data menu's export submenu, with XML, CSV, JSon and XLSX items that are separate from
    ''' the grid menu's and the toolbar's export items.
    ''' </summary>
    Friend WithEvents mnuDataExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Its DataSource is bindingSource, so the rows shown are whatever bindingSource exposes, and
    ''' the grid's current row follows the binding source's position. It is docked Fill in
    ''' ResultTableLayoutPanel's single cell, and a right-click opens DataGridContextMenu.
    ''' </summary>
    Friend WithEvents DataTableResultsGrid As ADGV.AdvancedDataGridView
    ''' <summary>
    ''' Has empty text and a Fixed3D border. It sits in tlpTitleBar's second row, which is fixed at
    ''' 2 pixels, so it shows as a thin horizontal rule under the title label. The AutoSize
    ''' True-then-False pair leaves AutoSize off.
    ''' </summary>
    Friend WithEvents lblHR As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigned to XmlDataTree.ImageList. InitializeComponent adds no images to it.
    ''' </summary>
    Friend WithEvents imlDataTree As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Set as XmlDataTree's ContextMenuStrip. Its Open and Save entries are submenus,
    ''' OpenTreeViewContextMenu and SaveTreeViewContextMenu, and each holds four items.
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
    ''' Its Text is "Cancel", and it is the last entry of XMLDataTreeContextMenuStrip.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The only View item that starts with Checked True. CheckOnClick is not set, so a click does
    ''' not move the check mark by itself.
    ''' </summary>
    Friend WithEvents mnuViewDataGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataTreeSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The field and its type share a name. The type is qualified with MIROVAN.EnhControls here,
    ''' and the same qualification is needed elsewhere in this class to reach the type.
    ''' </summary>
    Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
    ''' <summary>
    ''' Labeled "Filter" on ToolStrip, next to ClearFiltersToolStripButton. mnuDataFilters and
    ''' FilterTreeViewContextMenu are separate items for filtering.
    ''' </summary>
    Friend WithEvents FilterListToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDataExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Lives in SplitContainer1.Panel1 with two pages, Tree and then Diagram. Tree is therefore
    ''' index 0, the page a TabControl shows first by default. The Location and Size that
    ''' InitializeComponent assigns to the two pages come after everything else in the method.
    ''' </summary>
    Friend WithEvents tabView As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Its children are added in the order XmlDataTree, trvSchema, XPathNavBar, pnlXPath and are
    ''' docked from last to first. pnlXPath takes the bottom 30 pixels, XPathNavBar takes the top,
    ''' and the two trees share the remaining Fill area. XmlDataTree, added first, is frontmost.
    ''' </summary>
    Friend WithEvents tabTree As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Starts with Visible False and shares the Fill area of tabTree with XmlDataTree. Its
    ''' right-click menu is _mnuTree.
    ''' </summary>
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Set as XsdDiagramCtl's ContextMenuStrip. It holds seventeen entries, from Open XSD through
    ''' Expand, Zoom, Copy XPath, Save, Print, Find and Refresh, ending with Cancel.
    ''' </summary>
    Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name this is a ToolStripSeparator. In DiagramContextMenuStrip it sits between
    ''' the zoom items and the "Copy XPath" item.
    ''' </summary>
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A single-cell table inside tabDiagram whose only child is XsdDiagramCtl, docked Fill.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' XsdDiagramCtl and XSDDiagramCtl differ only in case, and VB treats them as one identifier.
    ''' Inside this class the bare name in an expression is this field.
    ''' </summary>
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    ''' <summary>
    ''' Docked Fill and frontmost in tabTree. Its images come from imlDataTree and its right-click
    ''' menu is XMLDataTreeContextMenuStrip.
    ''' </summary>
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataFilterSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' 30 pixels high with Padding 3. txtXPath is added first, so it is docked last and fills the
    ''' gap between lblXPath (Left, 45 pixels) and btnCopyXPath (Right). For a panel 300 pixels wide
    ''' and a button at its default width of 75, the text box gets 300 − 6 − 45 − 75 = 174 pixels.
    ''' </summary>
    Friend WithEvents pnlXPath As System.Windows.Forms.Panel
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    Friend WithEvents txtXPath As System.Windows.Forms.TextBox
    ''' <summary>
    ''' AutoSize is set True and then False. The final False is what lets the fixed Width of 45
    ''' hold.
    ''' </summary>
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents mnuViewSchemaSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDataXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents expandOneLevelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its Text is "Copy XPath", and it belongs to DiagramContextMenuStrip. The XML tree menu has
    ''' its own CopyXPathToolStripMenuItem.
    ''' </summary>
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
    ''' <summary>
    ''' A submenu of XMLDataTreeContextMenuStrip holding Save Data, Save XML, Save XQuery and Save
    ''' Data XML, in that order.
    ''' </summary>
    Friend WithEvents SaveTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' 30 pixels high, with one column and two rows: row 0 is Percent 100 and row 1 is Absolute 2.
    ''' TitleBar1 in row 0 therefore gets 30 − 2 = 28 pixels and lblHR gets 2. It is docked Top and
    ''' added second to the form, so it lands below ToolStrip.
    ''' </summary>
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' AutoSize ends up False, so the label fills row 0 of tlpTitleBar. Its text "Data View"
    ''' matches the form's own Text.
    ''' </summary>
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sits in DataGridContextMenu between ToolStripSeparator29 and RefreshDataToolStripMenuItem.
    ''' mnuDataExecute and ExecuteToolStripButton carry the same text as separate items.
    ''' </summary>
    Friend WithEvents ExecuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
#End Region

#Region "Class Variables"

    ''' <summary>
    ''' The class implements IMRUClient, so every member of that interface must stay implemented on
    ''' this class or it will not compile.
    ''' </summary>
    Private mMRUFileManager As MRUFileManager

    ''' <summary>
    ''' String fields start as Nothing, not "". VB's = comparison with "" and String.IsNullOrEmpty
    ''' both treat Nothing as empty, but calling a member such as Length or Trim on it throws
    ''' NullReferenceException. The same holds for every String field in this region.
    ''' </summary>
    Private mFilterString As String

    Private mbAllowEditGrid As Boolean
    Private mbNewDataFilterSelected As Boolean

    Private mFileName As String

    ''' <summary>
    ''' Only System.Drawing is imported, not System.Drawing.Printing, so both printing types are
    ''' written with their full namespace. A bare PrintDocument would not resolve here.
    ''' </summary>
    Private mPrintDocument As System.Drawing.Printing.PrintDocument
    Private mPrinterSettings As System.Drawing.Printing.PrinterSettings

    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can name it. Its events must be attached
    ''' with AddHandler, and reassigning the field leaves those handlers on the old instance.
    ''' </summary>
    Private mFoundText As frmSearchText

    ''' <summary>
    ''' Boolean fields start False. A new form instance therefore has all of these flags off until
    ''' code sets them.
    ''' </summary>
    Private mbDataChanged As Boolean
    Private mbLoadError As Boolean
    Private mbIsInAppMode As Boolean

    Private mDataText As String
    Private mbDataLoadedFromText As Boolean
    Private mbFilterSet As Boolean
    Private mbFilterModified As Boolean
    Private mSelFilterName As String
    Private mSelFilters As DataSetFilter

    Private mXmlSchemaChanged As Boolean
    ''' <summary>
    ''' XmlSchema resolves through Imports System.Xml.Schema, and the field starts as Nothing until
    ''' a schema is assigned.
    ''' </summary>
    Private mXmlSchema As XmlSchema
    ''' <summary>
    ''' An array field declared without a size starts as Nothing. Reading Length or running For Each
    ''' over it before assignment throws NullReferenceException.
    ''' </summary>
    Private mQNameEntries() As XmlQualifiedName
    Private mbQualifiedSchema As Boolean

    ''' <summary>
    ''' The diagram fields from here down are not WithEvents either. The same AddHandler rule
    ''' applies, and handlers stay on the old object when one is replaced.
    ''' </summary>
    Private mXsdDiagram As XSDDiagram.Rendering.Diagram
    ''' <summary>
    ''' The XSDDiagram namespace is not among the file's imports, so every diagram type in these
    ''' fields carries its namespace prefix.
    ''' </summary>
    Private mXsdSchema As XSDDiagram.Schema
    Private mDiagramPrinter As XSDDiagram.Rendering.DiagramPrinter
    ''' <summary>
    ''' Rectangle is a structure, so this field can never be Nothing. Until assigned it holds X, Y,
    ''' Width and Height all 0.
    ''' </summary>
    Private mPrintArea As Rectangle
    Private mGdiRenderer As XSDDiagram.Rendering.DiagramGdiRenderer
    ''' <summary>
    ''' This starts as Nothing. Lookups or Add calls before a dictionary is assigned throw
    ''' NullReferenceException.
    ''' </summary>
    Private mXsdObjectsByPath As IDictionary(Of String, XSDDiagram.XSDObject)

    Private mDiagramItem As XSDDiagram.Rendering.DiagramItem

    Private mDiagramSaveXsdTitle As String
    ''' <summary>
    ''' Declared As Object, so it accepts any value, including a boxed value type. Using its members
    ''' needs a cast, or late binding where Option Strict is off.
    ''' </summary>
    Private mXmlAssetTag As Object
    Private mDiagramSchemaSave As String
    Private mSchemaFileName As String

    Private mSelectedNamespace As DataNamespace
    Private mDataProcessor As DataProcessing

    Private mbBusy As Boolean
    Private mDataSource As String
    ''' <summary>
    ''' An enum field starts at underlying value 0, whether or not DataSourceTypes has a member with
    ''' that value. The same applies to mDataViewTypes and mFilterType.
    ''' </summary>
    Private mDataSourceType As DataSourceTypes

    Private mbIsXmlDoc As Boolean

    Private mDbFilter As DataSetFilter
    Private mDbFilters As DataSetFilters

    Private mListExpanded As Boolean

    Private mbShowHourGlass As Boolean

    Private mbReadOnly As Boolean
    Private mbExternallyFixed As Boolean
    Private mXmlSchemaGrammarFile As String
    Private mbGrammarLoaded As Boolean

    Private mDataViewTypes As DataViews
    Private mbIsNonQueryText As Boolean
    Private mFilterType As FilterTypes
    Private mbNewConnection As Boolean

#End Region

End Class
