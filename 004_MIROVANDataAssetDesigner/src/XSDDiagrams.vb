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
    ''' <summary>
    ''' In InitializeComponent this menu holds three entries in this order: mnuFileOpen,
    ''' ToolStripSeparator10 and mnuFilePrint. AddRange keeps the array's order, so reordering that
    ''' array reorders the dropdown. Its text "&amp;File" makes Alt+F open it.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its text "&amp;Open..." gives it the O access key inside the File dropdown. Access keys only
    ''' need to be unique among siblings, so it does not clash with the O of "F&amp;ormat" on the
    ''' top-level bar.
    ''' </summary>
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Divides mnuFileOpen from mnuFilePrint in the File dropdown. A separator is only a visual
    ''' divider.
    ''' </summary>
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its text "&amp;Print..." gives it P as its access key in the File dropdown.
    ''' PrintToolStripButton on the toolbar is a separate item, so any print action has to be
    ''' connected to both of them.
    ''' </summary>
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
    ''' <summary>
    ''' Its text "F&amp;ormat" puts the access key on O, because Alt+F already belongs to
    ''' "&amp;File" on the same menu bar.
    ''' </summary>
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatDocument As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the only item InitializeComponent places under mnuFormat. Once the Format menu is
    ''' open, V is its access key.
    ''' </summary>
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
    ''' <summary>
    ''' Holds OpenToolStripButton and PrintToolStripButton, in that order. Both this strip and
    ''' MainMenu1 dock to the top. The form docks later-added controls first, so MainMenu1, added
    ''' after this strip, takes the top edge and this strip lands directly beneath it.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' InitializeComponent assigns no Image to this button, so it shows its Text, "Open".
    ''' </summary>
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
    ''' <summary>
    ''' Unlike the ToolStripMenuItem fields around it, this field is a real ToolStripButton, as are
    ''' PrintToolStripButton, btnPrintPreview and ExitToolStripButton. They can be typed or cast as
    ''' buttons.
    ''' </summary>
    Friend WithEvents CompileToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TransformToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Second and last item of _toolStrip as InitializeComponent builds it, with the text "Print".
    ''' </summary>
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
    ''' <summary>
    ''' Docked to the bottom, this box keeps its 60-pixel height while its width follows the form,
    ''' so the 900 in its Size only matters until layout runs. StatusStrip1 is added to the form
    ''' after it and takes the bottom edge first, so this box sits just above the status strip.
    ''' Multiline with a vertical scroll bar lets long error lists scroll. ReadOnly lets users
    ''' select and copy messages without editing them.
    ''' </summary>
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
    ''' <summary>
    ''' A StatusStrip docks to the bottom by default. InitializeComponent gives it only
    ''' FileNameStatusLabel.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lineToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents columnToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' InitializeComponent sets no Text, so this label shows nothing until code assigns a value. A
    ''' ToolStripStatusLabel sizes itself to its text unless Spring is set.
    ''' </summary>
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
    ''' <summary>
    ''' Docked Fill and added to the form first, this container is laid out last. It gets whatever
    ''' client area MainMenu1, _toolStrip, StatusStrip1 and edSchemaErrors leave, so its designer
    ''' Size of 900 by 466 is replaced at layout. FixedPanel.Panel1 holds the left pane,
    ''' listViewElements, at its width when the form resizes, so all extra width goes to Panel2 and
    ''' tabView. SplitterDistance starts that left pane 260 pixels wide.
    ''' </summary>
    Friend WithEvents splitContainerMain As SplitContainer
    Friend WithEvents splitContainerDiagramElement As SplitContainer
    ''' <summary>
    ''' In Details view each ListViewItem's subitems fill the columns by index. Name, type and
    ''' namespace must be added in the same order as these headers, or values land under the wrong
    ''' column.
    ''' </summary>
    Friend WithEvents listViewElements As ListView
    ''' <summary>
    ''' The column widths are Name 100, Type 80 and Namespace 120, so 100 + 80 + 120 = 300 pixels.
    ''' That is wider than the 260-pixel left pane, so the list starts with a horizontal scroll bar
    ''' unless the columns or the splitter change.
    ''' </summary>
    Friend WithEvents columnHeaderElementListName As ColumnHeader
    Friend WithEvents columnHeaderElementListType As ColumnHeader
    Friend WithEvents columnHeaderElementListNamespace As ColumnHeader
    Friend WithEvents SplitContainer2 As SplitContainer
    ''' <summary>
    ''' tabDiagram is added before tabXSD, so the Diagram page gets index 0 and is the visible page
    ''' until code selects another one. Swapping the two Add calls would change both the tab order
    ''' and which page starts visible.
    ''' </summary>
    Friend WithEvents tabView As TabControl
    Friend WithEvents tabXSD As TabPage
    ''' <summary>
    ''' It fills tabXSD, and IsReadOnly is True, so the user can scroll through and select the
    ''' schema text on this page but cannot type into it.
    ''' </summary>
    Friend WithEvents XSDEditor As ICSharpCode.XmlEditor.XmlEditorControl
    ''' <summary>
    ''' Holds pnlXsd, which fills the page and in turn holds Drawing1.
    ''' </summary>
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
    ''' <summary>
    ''' A ToolStripSplitButton raises ButtonClick when its main part is clicked and opens its
    ''' dropdown only from the arrow. A handler on the Top, Middle or Bottom items therefore does
    ''' not run for a plain click on the button itself.
    ''' </summary>
    Friend WithEvents btnAlignment As ToolStripSplitButton
    Friend WithEvents TopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MiddleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BottomToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Same split-button behavior as btnAlignment. Each zoom entry below is its own
    ''' ToolStripMenuItem with its own Click, separate from this button's ButtonClick.
    ''' </summary>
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
    ''' <summary>
    ''' InitializeComponent points Drawing1 and PrintPreviewDialog1 at pdDoc, not at this field. A
    ''' document built here reaches neither of them unless it is assigned to them. It is Nothing
    ''' until code sets it.
    ''' </summary>
    Private m_DocToPrint As System.Drawing.Printing.PrintDocument
    Private m_PrintSettings As System.Drawing.Printing.PrinterSettings
    ''' <summary>
    ''' Drawing1.Document and PrintPreviewDialog1.Document both refer to this one PrintDocument.
    ''' Preview and printing therefore run the same PrintPage events and share its
    ''' DefaultPageSettings, so a page-setting change made on it shows up in both.
    ''' </summary>
    Friend WithEvents pdDoc As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Previewing runs the whole page sequence of pdDoc into memory, and printing runs that
    ''' sequence again. Page-tracking fields such as npgs and PgArray carry over from one run into
    ''' the next unless they are reset before the first page.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' The page table of a print: pages across and down, two integers per page, the page count,
    ''' the page being printed and the text in front of its number.
    ''' </summary>
    Private PgsAcross As Integer
    Private PgsDown As Integer
    ''' <summary>
    ''' An Integer array field starts as Nothing, not as an empty array. It has to be created before
    ''' any element is read or written.
    ''' </summary>
    Private PgArray As Integer()
    Private AllPages As Integer
    Private npgs As Integer
    Private PNumberLabel As String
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
    ''' <summary>
    ''' Both path strings start as Nothing. VB's = operator treats Nothing and "" as equal, so a
    ''' test such as _FileName = "" is True for a file never named, while calling .Length on Nothing
    ''' throws NullReferenceException.
    ''' </summary>
    Private _FileName As String
    Private _DocFilePath As String
    ''' <summary>
    ''' As a Boolean field it starts False. It holds True only after code assigns it.
    ''' </summary>
    Private m_UpdateEditor As Boolean 'always true except when being called from snippets
    Private m_CancelXsdEvents As Boolean 'flag to know if the user canceled handling XSD data events
    Private m_HasErrors As Boolean

    ''' <summary>
    ''' Both texts start as Nothing, and VB string comparison treats Nothing and "" as equal.
    ''' Comparing the two before either is assigned reports them as the same.
    ''' </summary>
    Private m_SchemaText As String
    Private m_LastSchemaText As String

    ''' <summary>
    ''' After an XmlSchema is read, its raw declarations sit in Items. Elements, SchemaTypes and
    ''' Attributes are filled only once the schema has been compiled, for example through an
    ''' XmlSchemaSet, so code that reads those tables before compilation finds them empty.
    ''' </summary>
    Private m_XmlSchema As System.Xml.Schema.XmlSchema
#End Region

#Region " Diagram Function Declares and Variables "
    ''' <summary>
    ''' XmlQualifiedName compares by both local name and namespace. Two entries named "item" in
    ''' different namespaces are therefore different names. The array is Nothing until assigned.
    ''' </summary>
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
    ''' <summary>
    ''' Under the IDictionary contract, reading a missing key through the indexer throws
    ''' KeyNotFoundException, and Add with an existing key throws ArgumentException. Lookups of
    ''' names that may be absent need TryGetValue or ContainsKey.
    ''' </summary>
    Private m_ElementsByName As System.Collections.Generic.IDictionary(Of String, XSDDiagram.XSDObject)
    Private m_ContextualMenuDiagramItem As XSDDiagram.Rendering.DiagramItem
    Private m_DiagramLoaded As Boolean
    Private m_DataNamespace As MIROVAN.DataEngine.Core.DataNamespace
    ''' <summary>
    ''' The panel that holds the loaded schemas and scrolls the drawing of their diagram.
    ''' </summary>
    Friend WithEvents pnlXsd As XSDDiagrams.XsdPanel
    ''' <summary>
    ''' It sits at 0,0 inside pnlXsd, whose AutoScroll is True. The panel shows scroll bars whenever
    ''' this control is larger than its client area, so the drawing's size sets the scroll range.
    ''' Its Document is pdDoc, the same PrintDocument the preview dialog uses.
    ''' </summary>
    Friend WithEvents Drawing1 As XSDDiagrams.DiagramDrawing
    ''' <summary>
    ''' Of the shown components, only this one is created with Me.components. It is placed in that
    ''' container and disposed when Dispose calls components.Dispose.
    ''' </summary>
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Private DiagramURI As String
#End Region

#Region " AnyElementEventInfo Declares "
    ''' <summary>
    ''' A delegate field starts as Nothing. Invoking it in that state throws NullReferenceException,
    ''' so it must be checked before each call.
    ''' </summary>
    Private m_RequestAnyElementHandler As XSDDiagrams.RequestAnyElementEventHandler
#End Region

    ''' <summary>
    ''' This field is Nothing unless assigned. An IWindowsFormsEditorService is obtained through
    ''' GetService from the provider a UITypeEditor receives in EditValue. Its DropDownControl and
    ''' ShowDialog calls only work while that edit is in progress.
    ''' </summary>
    Public _wfes As System.Windows.Forms.Design.IWindowsFormsEditorService

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even when disposing the container throws, so the
        ' form's window handle and child controls are still released.
        Try
            ' disposing is False when the call comes from the finalizer. Other managed objects may
            ' already be finalized by then, so the container is touched only on an explicit
            ' Dispose. The IsNot Nothing test covers a form whose InitializeComponent never ran.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposes every component placed in the container, which here is BindingSource1.
                ' Controls in the form's Controls collection are released by the base call
                ' instead.
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets Form release its window handle and, when disposing is
            ' True, its child controls such as splitContainerMain, edSchemaErrors and MainMenu1.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormatValidate = New System.Windows.Forms.ToolStripMenuItem()
        Me._toolStrip = New System.Windows.Forms.ToolStrip()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.splitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.listViewElements = New System.Windows.Forms.ListView()
        Me.columnHeaderElementListName = New System.Windows.Forms.ColumnHeader()
        Me.columnHeaderElementListType = New System.Windows.Forms.ColumnHeader()
        Me.columnHeaderElementListNamespace = New System.Windows.Forms.ColumnHeader()
        Me.tabView = New System.Windows.Forms.TabControl()
        Me.tabDiagram = New System.Windows.Forms.TabPage()
        Me.pnlXsd = New XSDDiagrams.XsdPanel()
        Me.Drawing1 = New XSDDiagrams.DiagramDrawing()
        Me.tabXSD = New System.Windows.Forms.TabPage()
        Me.XSDEditor = New ICSharpCode.XmlEditor.XmlEditorControl()
        Me.edSchemaErrors = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pdDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me._toolStrip.SuspendLayout()
        Me.splitContainerMain.Panel1.SuspendLayout()
        Me.splitContainerMain.Panel2.SuspendLayout()
        Me.splitContainerMain.SuspendLayout()
        Me.tabView.SuspendLayout()
        Me.tabDiagram.SuspendLayout()
        Me.pnlXsd.SuspendLayout()
        Me.tabXSD.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuFormat})
        Me.MainMenu1.Name = "MainMenu1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.ToolStripSeparator10, Me.mnuFilePrint})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "&Open..."
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatValidate})
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Text = "F&ormat"
        '
        'mnuFormatValidate
        '
        Me.mnuFormatValidate.Name = "mnuFormatValidate"
        Me.mnuFormatValidate.Text = "&Validate"
        '
        '_toolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.PrintToolStripButton})
        Me._toolStrip.Name = "_toolStrip"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "Open"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Text = "Print"
        '
        'splitContainerMain
        '
        Me.splitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainerMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitContainerMain.Name = "splitContainerMain"
        Me.splitContainerMain.Size = New System.Drawing.Size(900, 466)
        Me.splitContainerMain.Panel1.Controls.Add(Me.listViewElements)
        Me.splitContainerMain.Panel2.Controls.Add(Me.tabView)
        Me.splitContainerMain.SplitterDistance = 260
        '
        'listViewElements
        '
        Me.listViewElements.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderElementListName, Me.columnHeaderElementListType, Me.columnHeaderElementListNamespace})
        Me.listViewElements.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listViewElements.FullRowSelect = True
        Me.listViewElements.Name = "listViewElements"
        Me.listViewElements.View = System.Windows.Forms.View.Details
        '
        'columnHeaderElementListName
        '
        Me.columnHeaderElementListName.Text = "Name"
        Me.columnHeaderElementListName.Width = 100
        '
        'columnHeaderElementListType
        '
        Me.columnHeaderElementListType.Text = "Type"
        Me.columnHeaderElementListType.Width = 80
        '
        'columnHeaderElementListNamespace
        '
        Me.columnHeaderElementListNamespace.Text = "Namespace"
        Me.columnHeaderElementListNamespace.Width = 120
        '
        'tabView
        '
        Me.tabView.Controls.Add(Me.tabDiagram)
        Me.tabView.Controls.Add(Me.tabXSD)
        Me.tabView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabView.Name = "tabView"
        '
        'tabDiagram
        '
        Me.tabDiagram.Controls.Add(Me.pnlXsd)
        Me.tabDiagram.Name = "tabDiagram"
        Me.tabDiagram.Text = "Diagram"
        '
        'pnlXsd
        '
        Me.pnlXsd.AutoScroll = True
        Me.pnlXsd.BackColor = System.Drawing.SystemColors.Window
        Me.pnlXsd.Controls.Add(Me.Drawing1)
        Me.pnlXsd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlXsd.Name = "pnlXsd"
        '
        'Drawing1
        '
        Me.Drawing1.Document = Me.pdDoc
        Me.Drawing1.Location = New System.Drawing.Point(0, 0)
        Me.Drawing1.Name = "Drawing1"
        '
        'tabXSD
        '
        Me.tabXSD.Controls.Add(Me.XSDEditor)
        Me.tabXSD.Name = "tabXSD"
        Me.tabXSD.Text = "XSD"
        '
        'XSDEditor
        '
        Me.XSDEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XSDEditor.IsReadOnly = True
        Me.XSDEditor.Name = "XSDEditor"
        '
        'edSchemaErrors
        '
        Me.edSchemaErrors.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.edSchemaErrors.Multiline = True
        Me.edSchemaErrors.Name = "edSchemaErrors"
        Me.edSchemaErrors.ReadOnly = True
        Me.edSchemaErrors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edSchemaErrors.Size = New System.Drawing.Size(900, 60)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'FileNameStatusLabel
        '
        Me.FileNameStatusLabel.Name = "FileNameStatusLabel"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.pdDoc
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'XSDDiagrams
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.splitContainerMain)
        Me.Controls.Add(Me.edSchemaErrors)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "XSDDiagrams"
        Me.Text = "XSD Diagrams"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me._toolStrip.ResumeLayout(False)
        Me._toolStrip.PerformLayout()
        Me.splitContainerMain.Panel1.ResumeLayout(False)
        Me.splitContainerMain.Panel2.ResumeLayout(False)
        Me.splitContainerMain.ResumeLayout(False)
        Me.tabView.ResumeLayout(False)
        Me.tabDiagram.ResumeLayout(False)
        Me.pnlXsd.ResumeLayout(False)
        Me.tabXSD.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
