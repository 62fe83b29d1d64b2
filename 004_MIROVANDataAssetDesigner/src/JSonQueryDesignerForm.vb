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

    ''' <summary>
    ''' Each WithEvents field lets procedures bind to its events with Handles. Setting the field to
    ''' a new control moves those handlers to it, and setting it to Nothing unhooks them.
    ''' </summary>
    Friend WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents imgTreeList As System.Windows.Forms.ImageList
    Friend WithEvents DataTableContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _mnuHideThisTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuShowAllTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCheckXQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents SmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuExecute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSendResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabDataView As System.Windows.Forms.TabControl
    Friend WithEvents tabXML As System.Windows.Forms.TabPage
    Friend WithEvents tabTables As System.Windows.Forms.TabPage
    Friend WithEvents JSonDataTree As JSonTreeView
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents miniToolStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents tabOutput As System.Windows.Forms.TabControl
    Friend WithEvents tabResultData As System.Windows.Forms.TabPage
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents tabDataResults As System.Windows.Forms.TabPage
    Friend WithEvents XMLResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOpenJSon As System.Windows.Forms.Button
    Friend WithEvents tabMessageLog As System.Windows.Forms.TabPage
    Friend WithEvents DataSchemaTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    Friend WithEvents DataSchemaPropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHR As System.Windows.Forms.Label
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
    Friend WithEvents JSonDataResults As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabQueryView As System.Windows.Forms.TabControl
    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    Friend WithEvents tabSchema As System.Windows.Forms.TabPage
    Friend WithEvents XmlDataSchema As ICSharpCode.XmlEditor.XmlEditorControl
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
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearResultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripButton As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    Friend WithEvents DiagramContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DiagramOpenXSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagramExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCommandText As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
    Friend WithEvents tlpDiagram As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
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
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents ShowDataJSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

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

    Private strFindText As String
    Private strReplaceText As String
    Private strSearchOptions As String

    Private bConfirmDelete As Boolean


#Region " Printing "

    Private _printDocument As System.Drawing.Printing.PrintDocument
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
