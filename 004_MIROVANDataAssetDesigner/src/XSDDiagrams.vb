<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XSDDiagrams
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' MainMenu1 is a MenuStrip, not the older MainMenu, so it goes with Form.MainMenuStrip rather
    ''' than Form.Menu.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewCompile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewShowLineNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewHideStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This is declared as a ToolStripMenuItem, not a ToolStripButton, whatever its name says. Code
    ''' that types or casts it as a button will not compile. The same holds for the other
    ''' ToolStripButton-named fields below that are declared as ToolStripMenuItem.
    ''' </summary>
    Friend WithEvents ValidateToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TransformToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FunctionsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents edSchemaErrors As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are the older MenuItem objects. They belong in a Menu such as ContextMenu and cannot
    ''' be added to a ToolStrip or ContextMenuStrip.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lineToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents columnToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly, and a slow handler stalls the whole form.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' tvcmSchema is the older ContextMenu. A control shows it through its ContextMenu property,
    ''' not ContextMenuStrip, and it holds MenuItem entries only.
    ''' </summary>
    Friend WithEvents tvcmSchema As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAddElement As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddSimpleType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddComplexType As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddAttribute As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddAnnotation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddDocumentation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddAppInfo As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetEnumeration As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMaxExclusive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMaxInclusive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMinExclusive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMinInclusive As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetNumeric As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetFractionDigits As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetLength As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMaxLength As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetMinLength As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetTotalDigits As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetPattern As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFacetWhiteSpace As System.Windows.Forms.MenuItem
    Friend WithEvents menuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveNode As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PageSetupDialog.ShowDialog throws unless Document, PageSettings or PrinterSettings is set
    ''' first, so one of them must be assigned before this dialog opens.
    ''' </summary>
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents InsertSnippetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSDEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvImageList As System.Windows.Forms.ImageList
    Friend WithEvents splitContainerMain As SplitContainer
    Friend WithEvents splitContainerDiagramElement As SplitContainer
    ''' <summary>
    ''' In Details view each ListViewItem's subitems fill the columns by index. Name, type and
    ''' namespace must be added in the same order as these headers, or values land under the wrong
    ''' column.
    ''' </summary>
    Friend WithEvents listViewElements As ListView
    Friend WithEvents columnHeaderElementListName As ColumnHeader
    Friend WithEvents columnHeaderElementListType As ColumnHeader
    Friend WithEvents columnHeaderElementListNamespace As ColumnHeader
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents tabView As TabControl
    Friend WithEvents tabXSD As TabPage
    Friend WithEvents XSDEditor As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents tabDiagram As TabPage
    Friend WithEvents DiagramContextMenuStrip As ContextMenuStrip
    Friend WithEvents expandToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents expandOneLevelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents imgTreeList As ImageList
    Friend WithEvents XMLTreeViewContextMenuStrip As ContextMenuStrip
    Friend WithEvents CopyXPathXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents XPathToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CopySelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyNodeXMLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As ToolStripSeparator
    Friend WithEvents FindXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As ToolStripSeparator
    Friend WithEvents ExpandXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ExpandAllXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As ToolStripSeparator
    Friend WithEvents CollapseXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents CollapseAllXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As ToolStripSeparator
    Friend WithEvents RefreshXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolsItemDataNamespace As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As ToolStripSeparator
    Friend WithEvents AlignToolStripSeparator As ToolStripSeparator
    Friend WithEvents btnAlignment As ToolStripSplitButton
    Friend WithEvents TopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MiddleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BottomToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnZoom As ToolStripSplitButton
    Friend WithEvents Zoom500 As ToolStripMenuItem
    Friend WithEvents Zoom200 As ToolStripMenuItem
    Friend WithEvents Zoom150 As ToolStripMenuItem
    Friend WithEvents Zoom125 As ToolStripMenuItem
    Friend WithEvents Zoom100 As ToolStripMenuItem
    Friend WithEvents Zoom75 As ToolStripMenuItem
    Friend WithEvents Zoom50 As ToolStripMenuItem
    Friend WithEvents Zoom25 As ToolStripMenuItem
    Friend WithEvents Zoom10 As ToolStripMenuItem
    Friend WithEvents tabControlElement As TabControl
    Friend WithEvents tabPageElement As TabPage
    ''' <summary>
    ''' A PropertyGrid edits the public properties of whatever is set as SelectedObject, so changes
    ''' made in the grid write straight into that object.
    ''' </summary>
    Friend WithEvents propertyGridSchemaObject As PropertyGrid
    Friend WithEvents tabPageElementAttibutes As TabPage
    ''' <summary>
    ''' The same index rule applies here: subitems must follow the name, type, use, default order of
    ''' these headers.
    ''' </summary>
    Friend WithEvents listViewAttributes As ListView
    Friend WithEvents columnHeaderAttributesName As ColumnHeader
    Friend WithEvents columnHeaderAttributesType As ColumnHeader
    Friend WithEvents columnHeaderAttributesUse As ColumnHeader
    Friend WithEvents columnHeaderAttributesDefault As ColumnHeader
    Friend WithEvents lblCompilation As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    ''' <summary>
    ''' VB names ignore case, so inside this class this field and its type XSDDiagramCtl share one
    ''' name. Where the type itself is meant, a qualified name keeps it apart from the field.
    ''' </summary>
    Friend WithEvents XsdDiagramCtl As XSDDiagramCtl
    Friend WithEvents pnlXPath As Panel
    Friend WithEvents txtXPath As TextBox
    Friend WithEvents lblXPath As Label
    Friend WithEvents btnCopyXPath As Button
    Friend WithEvents saveDiagramToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenDataTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents gotoXSDFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuFileSaveImage As ToolStripMenuItem
    Friend WithEvents DiagramCancelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuFileInferXML As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents CopyXPathToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents DiagramPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagramPrintPreviewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents DiagramRefreshToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagramFindToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents PrintXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents PrintPreviewXMLTreeViewContextMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As ToolStripSeparator
    Friend WithEvents DiagramZoomInStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagramZoomOutStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator

    ''' <summary>
    ''' The form implements IMRUClient, so every member of that interface must be provided somewhere
    ''' in this class's partial declarations.
    ''' </summary>
    Private m_MruManager As MIROVAN.UtilityLibrary.MRUFileManager

#Region " Printing Code "
    ''' <summary>
    ''' PrintDocument asks for each page through a separate PrintPage event. Anything that must
    ''' carry over from one page to the next, such as text still left to print, has to live in
    ''' fields rather than in locals.
    ''' </summary>
    Private m_StringToPrint As String
    Private m_DocToPrint As System.Drawing.Printing.PrintDocument
    Private m_PrintSettings As System.Drawing.Printing.PrinterSettings
#End Region

#Region " XSD Variables "
    ''' <summary>
    ''' WithEvents lets Handles clauses pick up selection events from the text editor. Those
    ''' handlers stop firing while this field is Nothing.
    ''' </summary>
    Friend WithEvents SelectionManager As ICSharpCode.TextEditor.Document.SelectionManager
    ''' <summary>
    ''' These Boolean flags start as False until code sets them, so a new form begins with no
    ''' pending changes, not loading and not compiled.
    ''' </summary>
    Private m_DocumentChanged As Boolean
    Private m_Loading As Boolean
    Private m_Compiled As Boolean
    Private m_FileName As String
    Private m_FilePath As String
    Private m_UpdateEditor As Boolean 'always true except when being called from snippets
    Private m_CancelXsdEvents As Boolean 'flag to know if the user canceled handling XSD data events
    Private m_HasErrors As Boolean

    Private m_SchemaText As String
    Private m_LastSchemaText As String

    Private m_XmlSchema As System.Xml.Schema.XmlSchema
#End Region

#Region " Diagram Function Declares and Variables "
    Private m_QualifiedNames As System.Xml.XmlQualifiedName()
    Private m_Diagram As XSDDiagram.Rendering.Diagram
    Private m_Schema As XSDDiagram.Schema
    Private m_DiagramPrinter As XSDDiagram.Rendering.DiagramPrinter
    ''' <summary>
    ''' Rectangle is a value type, so until it is assigned this is the empty rectangle at 0,0 with
    ''' zero width and height.
    ''' </summary>
    Private m_DiagramRectangle As System.Drawing.Rectangle
    Private m_Renderer As XSDDiagram.Rendering.DiagramGdiRenderer
    Private m_ElementsByName As System.Collections.Generic.IDictionary(Of String, XSDDiagram.XSDObject)
    Private m_ContextualMenuDiagramItem As XSDDiagram.Rendering.DiagramItem
    Private m_DiagramLoaded As Boolean
    Private m_DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
#End Region

#Region " AnyElementEventInfo Declares "
    Private m_RequestAnyElementHandler As XSDDiagrams.RequestAnyElementEventHandler
#End Region

    Public _wfes As System.Windows.Forms.Design.IWindowsFormsEditorService

End Class
