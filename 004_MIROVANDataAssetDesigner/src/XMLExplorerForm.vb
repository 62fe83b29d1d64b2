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
    ''' <summary>
    ''' These controls are declared WithEvents and bound to handlers by Handles clauses that name
    ''' the field. Renaming a field here breaks every Handles clause that still uses the old name,
    ''' at compile time.
    ''' </summary>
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
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents lblDataFilter As System.Windows.Forms.Label
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents FilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFilterTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiagramCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataNamespace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents tabView As System.Windows.Forms.TabControl
    Friend WithEvents tabTree As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents tabDiagram As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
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
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " Private Members "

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

    Private m_PrintDocument As Drawing.Printing.PrintDocument
    Private m_PrinterSettings As Drawing.Printing.PrinterSettings

#End Region

#Region " Schema Properties "

#End Region

#Region " Search Text Members "

    Private m_SearchTextForm As frmSearchText

#End Region

#Region " Search Text Members "

    Private m_FindMatchCase As Boolean
    Private m_FindWholeWord As Boolean
    Private m_FindText As String

    Private m_ReplaceMatchCase As Boolean
    Private m_ReplaceWholeWord As Boolean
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
