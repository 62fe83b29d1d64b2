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

    Private components As System.ComponentModel.IContainer

#Region "Main Menu and Forms Setup"
    ''' <summary>
    ''' Every control in this region is WithEvents, which Handles clauses require. Renaming one of
    ''' these fields breaks every Handles clause that names it at compile time. Assigning a new
    ''' instance at run time moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeSeparator As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents ItemsCountToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ComputerNameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' VB ignores case in names, so inside this class a bare BindingSource in an expression means
    ''' this field, not the type. Write the type with its namespace wherever the type itself is
    ''' meant.
    ''' </summary>
    Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents mnuViewAutoSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeColumnHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewAutoSizeCellWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataGridContextMenuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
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
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents ResultTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents mnuViewCustomSizeCellWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridContextMenuExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridContextMenuExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportJSon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportXLSX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataTableResultsGrid As ADGV.AdvancedDataGridView
    Friend WithEvents lblHR As System.Windows.Forms.Label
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
    Friend WithEvents mnuViewDataGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataTreeSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The field and its type share a name. The type is qualified with MIROVAN.EnhControls here,
    ''' and the same qualification is needed elsewhere in this class to reach the type.
    ''' </summary>
    Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
    Friend WithEvents FilterListToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDataExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabView As System.Windows.Forms.TabControl
    Friend WithEvents tabTree As System.Windows.Forms.TabPage
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' XsdDiagramCtl and XSDDiagramCtl differ only in case, and VB treats them as one identifier.
    ''' Inside this class the bare name in an expression is this field.
    ''' </summary>
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataFilterSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SaveTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
