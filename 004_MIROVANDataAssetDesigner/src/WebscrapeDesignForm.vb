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
	Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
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
	Friend WithEvents lblDataFilter As System.Windows.Forms.Label
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
	Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents _btnProperties As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
	Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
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
	Friend WithEvents XPathNavBar As MIROVAN.EnhControls.XPathNavBar
	Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuViewDataXML As System.Windows.Forms.ToolStripMenuItem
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
	Friend WithEvents tabView As System.Windows.Forms.TabControl
	Friend WithEvents tabHTML As System.Windows.Forms.TabPage
	Friend WithEvents tabTree As System.Windows.Forms.TabPage
	Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
	Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
	Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
	Friend WithEvents pnlURL As System.Windows.Forms.Panel
	Friend WithEvents btnURL As System.Windows.Forms.Button
	Friend WithEvents cboURL As System.Windows.Forms.ComboBox
	Friend WithEvents lblURL As System.Windows.Forms.Label
	Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents pnlHTMLXPath As System.Windows.Forms.Panel
	Friend WithEvents btnCopyHTMLXPath As System.Windows.Forms.Button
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
	Friend WithEvents WebBrowser1 As MIROVAN.ContentEditor.HTMLEditorBase
	Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
	Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
		m_sFilename = fileName
	End Sub

End Class
