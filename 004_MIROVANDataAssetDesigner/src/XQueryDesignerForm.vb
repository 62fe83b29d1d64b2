Option Strict On
Option Explicit On
Option Infer Off

Imports TuesPechkin
Imports System.IO
Imports System.Text
Imports XSDDiagram
Imports System.Xml
Imports System.Xml.Schema
Imports Microsoft.Win32
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports System.ComponentModel
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.XQuery
Imports MIROVAN.DataAssetDesigner.My.Resources
Imports MIROVAN.DataEngine.Reports
Imports Saxon.Api
Imports ICSharpCode.XmlEditor
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEnginePro.Core
Imports System.Xml.XPath
Imports MIROVAN.EnhControls
Imports System.Web
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.ContentEditor
Imports System.Resources
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class XQueryDesignerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Every Friend WithEvents field can appear in a Handles clause. Removing WithEvents, or
    ''' renaming the field, breaks every handler that names it. Assigning a new control to one of
    ''' these fields detaches the handlers from the old control and attaches them to the new one.
    ''' Assigning Nothing leaves no handlers attached.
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
    ''' <summary>
    ''' This ToolStrip and MainMenu1 are declared as separate controls, so enabling or disabling an
    ''' item on one does not change the matching item on the other.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Saxon requires that the compiler and every document a query runs against come from the same
    ''' Processor. A node built under a different Processor is rejected when the query is evaluated,
    ''' so these three fields must stay tied to one Processor instance.
    ''' </summary>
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
    ''' ShowDialog on a PageSetupDialog throws if none of Document, PrinterSettings or PageSettings
    ''' has been set. One of them must be assigned before the dialog is opened.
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
    ''' <summary>
    ''' CancelToolStripMenuItem1 and CancelToolStripMenuItem are two distinct controls. Each needs
    ''' its own handler or its own Handles entry.
    ''' </summary>
    Friend WithEvents CancelToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryExecuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryInsertSeparator As System.Windows.Forms.ToolStripSeparator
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
    ''' <summary>
    ''' This tree view is a project control, not System.Windows.Forms.TreeView. Only the trvSchema
    ''' field is typed as the standard TreeView.
    ''' </summary>
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents trvSchema As System.Windows.Forms.TreeView
    Friend WithEvents miniToolStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents tabOutput As System.Windows.Forms.TabControl
    Friend WithEvents tabResultXML As System.Windows.Forms.TabPage
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents tabXMLResults As System.Windows.Forms.TabPage
    Friend WithEvents XMLResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOpenXML As System.Windows.Forms.Button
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
    Friend WithEvents InsertXQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryInsertContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' DoWork for this worker runs on a thread-pool thread, so it must not touch any control on
    ''' this form. ProgressChanged and RunWorkerCompleted are raised on the UI thread only when
    ''' RunWorkerAsync is called from that thread. An exception thrown in DoWork does not propagate;
    ''' it arrives in RunWorkerCompleted as e.Error.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents XmlDataResults As ICSharpCode.XmlEditor.XmlEditorControl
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
    ''' <summary>
    ''' Though named as buttons, UndoToolStripButton through FindToolStripButton are declared as
    ''' ToolStripMenuItem. Code that casts them to ToolStripButton fails at run time, and
    ''' ToolStripButton-only members are not available on them.
    ''' </summary>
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
    ''' <summary>
    ''' The message log and txtCommandText use the same wrapper type, but they are separate controls
    ''' with separate contents.
    ''' </summary>
    Friend WithEvents txtMessageLog As MIROVAN.ContentEditor.TextEditorControlWrapper
    Friend WithEvents XMLOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenXQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLViewOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLViewFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertFunctionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' FunctionToolStripMenuButton is a ToolStripMenuItem despite its name, so it can carry a
    ''' DropDownItems list, which a ToolStripButton cannot.
    ''' </summary>
    Friend WithEvents FunctionToolStripMenuButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QueryFunctionContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XPathToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabJSonResults As System.Windows.Forms.TabPage
    Friend WithEvents JSonResultsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOpenJson As System.Windows.Forms.Button
    Friend WithEvents JSonDataResults As MIROVAN.EnhControls.TextReport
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
    ''' <summary>
    ''' FieldToolStripMenuButton is likewise a ToolStripMenuItem, not a ToolStripButton, whatever
    ''' its name suggests.
    ''' </summary>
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
    Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents mnuDataSchemaDiagram As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents InsertXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' InsertXPathToolStripButton is declared as a ToolStripMenuItem. Treat it as a menu item, not
    ''' a toolbar button, when casting or adding it to a collection.
    ''' </summary>
    Friend WithEvents InsertXPathToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents ShowDataJSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents GUIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertOperatorContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemProjectEditorDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XPathInsertContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertExpressionContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConstantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpressionToolStripSeparator As System.Windows.Forms.ToolStripSeparator

#Region " Fields "
    ''' <summary>
    ''' This field stays Nothing until it is assigned, so any use before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private _mruManager As MRUFileManager
    ''' <summary>
    ''' Every String field here starts as Nothing, not as a zero-length string. String.IsNullOrEmpty
    ''' covers both cases, while a plain comparison or a member call does not.
    ''' </summary>
    Private _ProjectFile As String
    ''' <summary>
    ''' Every Boolean field here starts as False until it is set, so an unset flag reads the same as
    ''' a flag that was cleared.
    ''' </summary>
    Private _ConnectionOpen As Boolean
    Private _DataSourceOpen As Boolean
    Private _ProjectOpen As Boolean
    Private _QueryEnabled As Boolean
    Private _DataFile As String
    Private _FileName As String
    Private _CommandText As String
    Private _KeepOpen As Boolean


    ' Data printing parameters
    Private _PrintDoc As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' This field starts as Nothing. Printing or page-setup code that reads it before it is
    ''' assigned gets Nothing, not the default printer.
    ''' </summary>
    Private _PrinterSettings As System.Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' This flag starts as False until it is set.
    ''' </summary>
    Private _PrintingDataXML As Boolean

    ''' <summary>
    ''' This flag is False until it is set to True.
    ''' </summary>
    Private _ActivationAuthorized As Boolean
    Private _NodeRefresh As Boolean
    Private _EditorText As String


    ' Query editor selection
    ''' <summary>
    ''' This field starts as Nothing until a schema is loaded.
    ''' </summary>
    Private _Schema As XmlSchema
    ''' <summary>
    ''' An array field starts as Nothing, not as an empty array. Check for Nothing before reading
    ''' Length or indexing into it.
    ''' </summary>
    Private _NsListArray() As XmlQualifiedName

    ' Data parameters.
    Private _Processor As Processor

    ' Saxon to query XML data
    Private _Compiler As XQueryCompiler
    ''' <summary>
    ''' An XdmItem holds exactly one item, unlike the XdmValue fields below, which may hold zero or
    ''' several.
    ''' </summary>
    Private _Item As XdmItem
    ''' <summary>
    ''' This is typed as XdmValue, not as a document node, so it can hold any sequence. An empty
    ''' sequence is a valid value and is not the same as Nothing.
    ''' </summary>
    Private _Document As XdmValue

    ''' <summary>
    ''' This value starts at 0 until it is assigned, so 0 cannot be told apart from an unset value.
    ''' </summary>
    Private _Current As Integer


    ''' <summary>
    ''' These diagram objects start as Nothing until a schema is drawn, and each needs its own check
    ''' before use.
    ''' </summary>
    Private _Diagram As XSDDiagram.Rendering.Diagram
    Private _Schema2 As XSDDiagram.Schema
    Private _Printer As XSDDiagram.Rendering.DiagramPrinter
    ''' <summary>
    ''' A Rectangle is a value type, so this field never holds Nothing. Until it is assigned, it is
    ''' all zeros.
    ''' </summary>
    Private _DiagramRectangle As Rectangle
    Private _Renderer As XSDDiagram.Rendering.DiagramGdiRenderer
    ''' <summary>
    ''' This dictionary starts as Nothing. Lookups or adds before it is created throw
    ''' NullReferenceException. Once it exists, Add throws on a duplicate key and the indexer throws
    ''' on a missing key.
    ''' </summary>
    Private _objectItems As IDictionary(Of String, XSDDiagram.XSDObject)
    Private _DiagramItem As XSDDiagram.Rendering.DiagramItem

    ' Message String Updates.
    Private _MSGBuffer As StringBuilder

    ' variable to set status/message log
    Private _strMessage As String
    ''' <summary>
    ''' Because Option Strict is On, members of this Object cannot be called late-bound. It must be
    ''' cast to its concrete type first, and a wrong cast throws InvalidCastException rather than
    ''' returning Nothing.
    ''' </summary>
    Private _ConnectedDataSource As Object

    ' Project Save Data
    Private _ProjectData As DataQueryProject
    Private _ProjectPath As String
    Private _ImagesFolder As String
    Private _XSLTFilter As String
    ''' <summary>
    ''' List(Of String) does not reject duplicates or Nothing entries. Any uniqueness of namespaces
    ''' has to be kept by the code that adds to it.
    ''' </summary>
    Private _Namespaces As List(Of String)
    ''' <summary>
    ''' This count starts at 0, and nothing in this declaration keeps it non-negative.
    ''' </summary>
    Private _nCount As Integer
    Private _DocumentValue As String
    ''' <summary>
    ''' An XdmValue is a sequence, so a result can be empty, a single item, or many items. Code that
    ''' reads it must not assume exactly one node or exactly one root element.
    ''' </summary>
    Private _ResultValue As XdmValue
    Private _RootNamespace As String
    Private _DataChanged As Boolean
    Private _XMLData As String
    Private _CommandChanged As Boolean
    Private _namespace As DataNamespace

    ' File List from Preference
    Private _FileList As List(Of QueryList)
    ''' <summary>
    ''' This list starts as Nothing, as does the list below it, until it is created.
    ''' </summary>
    Private _Project As List(Of MyList)
    Private _Data As List(Of MyList)
    Private _QueryExecute As Boolean
    ''' <summary>
    ''' Because this form field is WithEvents, each assignment moves its Handles subscriptions to
    ''' the new instance. While it is Nothing, no events from it are handled.
    ''' </summary>
    Friend WithEvents SelectFunctionForm As SelectXQueryFunctionForm
#End Region
End Class
