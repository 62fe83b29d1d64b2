#Region " Imports "

Imports ICSharpCode.TextEditor
Imports MIROVAN.EnhControls
Imports ICSharpCode.XmlEditor
Imports System.Drawing.Printing
Imports System.Security.AccessControl
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataReportEngine.RDLDataObjects
Imports MIROVAN.SpreadsheetEngine
Imports System.Windows.Forms.DataVisualization.Charting
Imports unvell

#End Region


Namespace DataReportDesigner

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ReportDesignerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    ''' <summary>
    ''' The DesignerGenerated attribute on this class makes the VB compiler supply a constructor
    ''' that calls InitializeComponent when none is written. It also warns when a written
    ''' constructor leaves that call out. Components added to this container are disposed together
    ''' with it.
    ''' </summary>
    Dim components As System.ComponentModel.IContainer

#Region " Import Report "

    ''' <summary>
    ''' A single dialog instance is reused, so FileName, Filter and InitialDirectory keep whatever
    ''' the previous use left behind. They need setting before each ShowDialog when a fresh start is
    ''' wanted. OverwritePrompt is True by default.
    ''' </summary>
    Friend WithEvents saveFileDialog1 As System.Windows.Forms.SaveFileDialog
#End Region

#Region " Color Dialog "

    ''' <summary>
    ''' Color keeps the last accepted value between ShowDialog calls and is left unchanged when the
    ''' user cancels.
    ''' </summary>
    Friend WithEvents colorDialog1 As System.Windows.Forms.ColorDialog

#End Region

#Region " Controls "

    ''' <summary>
    ''' Each Handles clause in the class binds to the WithEvents field, not to one object. Assigning
    ''' a new control to the field moves those handlers onto the new object, and assigning Nothing
    ''' detaches them. A control replaced at run time keeps its handlers only if the new object is
    ''' stored in the same field.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' A ToolStripItem belongs to only one owning strip at a time, and adding it to another strip's
    ''' Items takes it out of the first. A command that shows on this toolbar and also in a menu
    ''' therefore needs its own item object in each place, which is why the class holds paired
    ''' fields such as the toolbar buttons and the File menu items.
    ''' </summary>
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AppsToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Only the MenuStrip assigned to the form's MainMenuStrip property takes part in MDI menu
    ''' merging and gets focus when the Alt key is pressed. Any other MenuStrip on the form behaves
    ''' as an ordinary strip.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' DropDownOpening is raised just before this drop-down appears. Items can be enabled or
    ''' disabled there to match the current report and data-source state before the user sees them.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileConnectDataToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePreviewReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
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
    ''' <summary>
    ''' Every image in this list is stored at the list's ImageSize and ColorDepth, whatever the size
    ''' of the source bitmap. A larger icon is scaled down to fit rather than shown at its own size.
    ''' </summary>
    Friend WithEvents SmallIcons As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This field and several others whose names end in ToolStripButton are declared as
    ''' ToolStripMenuItem. They sit in drop-downs and expose menu-item members such as Checked and
    ''' DropDownItems, not ToolStripButton ones.
    ''' </summary>
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip raises Opening with a CancelEventArgs before it appears, and setting
    ''' Cancel to True keeps it closed. When one strip serves several controls, SourceControl tells
    ''' which of them opened it.
    ''' </summary>
    Friend WithEvents DataColumnsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DataColumnsContextMenuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataColumnsContextMenuClearSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumnsContextMenuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataColumnsContextMenuCancel As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A disabled ToolStripItem raises no Click, so Enabled on this button decides whether the
    ''' toolbar can start the command. The matching File menu items are separate objects with their
    ''' own Enabled state and have to be set as well.
    ''' </summary>
    Friend WithEvents btnOpenDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCloseDataSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Changing Text on a status label only invalidates the strip. The new text is painted when the
    ''' UI thread next handles paint messages, so text set just before long work on that same thread
    ''' stays unseen until the work returns unless the strip is refreshed first.
    ''' </summary>
    Friend WithEvents ToolStripStatusConnected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveHTMLToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemSettingsAndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ToolStripButton.PerformClick raises Click only while the button is enabled and available.
    ''' Calling it on a disabled or hidden button from code does nothing and reports no error.
    ''' </summary>
    Friend WithEvents ReloadToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExecuteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFilePublishReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePDFSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusFileName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WaitDial1 As MIROVAN.EnhControls.WaitDial
    ''' <summary>
    ''' SplitterDistance has to lie between Panel1MinSize and the container's width (or height, for
    ''' a horizontal split) minus Panel2MinSize. A stored distance that no longer fits the current
    ''' size is rejected with an exception, so a restored layout must fit the window as it is now.
    ''' This applies to each of the four split containers.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' When the container is resized, FixedPanel decides which panel keeps its size. With
    ''' FixedPanel set to None, both panels grow or shrink in proportion, so SplitterDistance
    ''' changes even though the user never dragged the splitter.
    ''' </summary>
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Right-clicking a TreeView node does not make it the SelectedNode. A handler run from this
    ''' menu that acts on SelectedNode may act on a node other than the one under the mouse, unless
    ''' the node is picked from NodeMouseClick or GetNodeAt first.
    ''' </summary>
    Friend WithEvents TreeViewContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewTreeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportParagraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTreeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeExpandToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeContextMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeContextMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Nodes that use ImageIndex pick their icon by position in this list. Inserting or removing an
    ''' image shifts the icon of every later index, while nodes that use ImageKey are not affected.
    ''' The same holds for SmallIcons and _imgList.
    ''' </summary>
    Friend WithEvents imlTreeView As System.Windows.Forms.ImageList
    Friend WithEvents mnuFileSaveReportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConstantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewRuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TreeNodeCollection has no move method, so moving a node among its siblings means removing it
    ''' and inserting it again at the new index. Index is zero-based within the parent's Nodes, so a
    ''' node at Index 0 cannot move up, and one at Count - 1 cannot move down.
    ''' </summary>
    Friend WithEvents MoveUpTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeCopyPasteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveDownToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewSubReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A SplitContainer nested inside a panel of another one is laid out only after its parent
    ''' panel has its final size. A SplitterDistance set before that point is checked against the
    ''' smaller size the panel had then.
    ''' </summary>
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Setting SelectedNode from code raises BeforeSelect and AfterSelect just as a click does, so
    ''' selection handlers also run then. In that case e.Action is TreeViewAction.Unknown, which is
    ''' how a handler can tell code-driven selection from a mouse or keyboard one.
    ''' </summary>
    Friend WithEvents trvReport As System.Windows.Forms.TreeView
    ''' <summary>
    ''' A TableLayoutPanel first gives space to Absolute rows and columns, then to AutoSize ones,
    ''' and shares whatever remains among Percent entries in proportion to their values. For
    ''' example, 30 and 70 percent split 500 leftover pixels into 150 and 350.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDataSource As System.Windows.Forms.Label
    ''' <summary>
    ''' A PropertyGrid writes each committed edit straight into its SelectedObject, with no separate
    ''' apply step. It lists public properties only, not fields.
    ''' </summary>
    Friend WithEvents DataSourceProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblReportItem As System.Windows.Forms.Label
    ''' <summary>
    ''' Same as DataSourceProperties: edits land in the selected report item as soon as they are
    ''' committed. Anything that mirrors that item, such as the tree text or the report XML, will
    ''' not follow unless code refreshes it.
    ''' </summary>
    Friend WithEvents ItemProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _imgList As System.Windows.Forms.ImageList
    Friend WithEvents CutTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents btnPreviewReport As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' If this button is the form's CancelButton, pressing Esc clicks it. If its DialogResult is
    ''' not None, clicking it in a form shown with ShowDialog sets the form's DialogResult and hides
    ''' the form. A form shown that way is not disposed on close, so its fields stay readable
    ''' afterwards.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' If this button is the form's AcceptButton, Enter clicks it unless the focused control takes
    ''' Enter itself. That happens with a multiline text box that accepts Return, or with the XML
    ''' editor.
    ''' </summary>
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents XMLTreeViewContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Clipboard calls need an STA thread, which the WinForms UI thread normally is.
    ''' Clipboard.SetText throws ArgumentNullException for Nothing or an empty string, and it can
    ''' throw ExternalException while another process holds the clipboard open.
    ''' </summary>
    Friend WithEvents CopyXPathXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportViewLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' TabPage.Visible does not hide a page's tab. The only way to hide a tab is to remove the page
    ''' from TabPages and insert it again later at the wanted index. A page that has never been
    ''' selected may not have created the handles of its child controls yet.
    ''' </summary>
    Friend WithEvents tabReportView As System.Windows.Forms.TabControl
    Friend WithEvents tabOutputHTML As System.Windows.Forms.TabPage
    Friend WithEvents ReportTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' CheckedChanged is raised whenever Checked changes, including when code sets it. Restoring a
    ''' saved setting into this box at start-up therefore runs the same handler that a user click
    ''' runs.
    ''' </summary>
    Friend WithEvents chkAutoRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents tabReportXML As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The content of this editor lives in its Document. Reading Text builds one string from the
    ''' whole document each time, so repeated reads on a large report copy the entire XML on every
    ''' call.
    ''' </summary>
    Friend WithEvents XmlReport As ICSharpCode.XmlEditor.XmlEditorControl
    Friend WithEvents lblReportView As System.Windows.Forms.Label
    Friend WithEvents ExecuteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When a TabControl's SelectedIndex changes, Selecting is raised first and can be cancelled.
    ''' Deselecting and SelectedIndexChanged follow only if it was not cancelled.
    ''' </summary>
    Friend WithEvents tabReportData As System.Windows.Forms.TabControl
    Friend WithEvents tabDataTree As System.Windows.Forms.TabPage
    Friend WithEvents XmlDataTree As MIROVAN.EnhControls.XMLTreeView
    Friend WithEvents XMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A print preview runs the same PrintDocument loop as a real print, calling PrintPage for
    ''' every page. State kept between pages has to be reset at the start of each run, for example
    ''' in BeginPrint, or a print that follows a preview starts at the end.
    ''' </summary>
    Friend WithEvents TextPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportXMLContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' If ShortcutKeys is set on this item, the form handles that key in its command-key processing
    ''' before the focused control sees it. A shortcut such as Ctrl+Z here can take the key away
    ''' from an editor that would otherwise undo by itself.
    ''' </summary>
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshReportXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch controls such as XmlReport,
    ''' trvReport or the status labels. ProgressChanged and RunWorkerCompleted come back on the
    ''' thread that called RunWorkerAsync when that is the UI thread. Calling RunWorkerAsync while
    ''' IsBusy is True throws InvalidOperationException, so a second save request has to wait or be
    ''' skipped.
    ''' </summary>
    Friend WithEvents bwkAutoSave As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Items added to DropDownItems at run time stay there until they are removed. Rebuilding a
    ''' recent-files list means clearing the old entries first. A removed item is not disposed by
    ''' being removed, so its image and handle stay allocated until it is disposed or collected.
    ''' </summary>
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHR As System.Windows.Forms.Label
    Friend WithEvents EditToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemContentEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A Forms timer raises Tick on the UI thread through the message loop. A slow Tick handler
    ''' freezes the window, and no further Tick arrives until it returns. Interval is in
    ''' milliseconds, so 300000 means five minutes.
    ''' </summary>
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents ToolsItemXMLEditor As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its DropDown property accepts any ToolStripDropDown, a ContextMenuStrip included. One strip
    ''' such as NewReportItemContextMenu can therefore be opened from this button without copying
    ''' its items.
    ''' </summary>
    Friend WithEvents NewReportItemButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NewReportItemContextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Most kinds of report item have one item in this drop-down, one in the tree's New submenu and
    ''' often one in its Insert submenu. Because each item object has a single owner, these are
    ''' separate objects, and a new kind needs an item added in each place.
    ''' </summary>
    Friend WithEvents NewReportSectionButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportGroupButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportParagraphButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportTableButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataTableButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportChartButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportConstantButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportQueryButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportRuleButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportImageButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSubReportButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpDownToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XSLTEditorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PublishToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XQueryDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContentEditorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A menu item's shortcut works only while the item is on a strip hosted by the form. It also
    ''' works when the drop-down holding it is closed, as long as the item is enabled.
    ''' </summary>
    Friend WithEvents mnuFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowDataXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveReportXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyXPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSavePDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseReport As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Clicking a stop button runs on the UI thread. Any work it has to stop must be running
    ''' elsewhere, or the click is queued and handled only after that work has already finished.
    ''' </summary>
    Friend WithEvents btnStopExecute As System.Windows.Forms.ToolStripButton
    Friend WithEvents PDFSettingsToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemHTMLEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemExpressionEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpressionEditorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FindXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TreeNode.ExpandAll opens every descendant of the node. On a deep tree each node triggers a
    ''' repaint unless the change is wrapped in BeginUpdate and EndUpdate. Expanding a node that has
    ''' no children changes nothing visible.
    ''' </summary>
    Friend WithEvents ExpandAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollapseXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TreeView.CollapseAll folds every node in the tree, while a node's own Collapse starts from
    ''' that node. Collapse(True) leaves the children's expanded state as it was, so they reopen the
    ''' same way the next time the node is expanded.
    ''' </summary>
    Friend WithEvents CollapseAllXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExpandTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapseTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeMoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesTreeToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataPivotTableButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataPivotTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemPythonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PythonEditorToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeRDLToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBuildLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemBase64Image As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValidateToolStripButton As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripDropDownButton only opens its drop-down when clicked and has no command of its
    ''' own. Publishing happens through the items in the drop-down. A ToolStripSplitButton is the
    ''' type whose face can run a default command.
    ''' </summary>
    Friend WithEvents PublishToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PDFToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePublishPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePublishDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePublishWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The same threading rules as bwkAutoSave apply: controls may be touched only from
    ''' ProgressChanged or RunWorkerCompleted. CancelAsync only sets CancellationPending, and it
    ''' throws unless WorkerSupportsCancellation is True. The work stops only where DoWork checks
    ''' that flag.
    ''' </summary>
    Friend WithEvents bwkPublish As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolsItemReportConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataTreeView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDataFiltering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataViewEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXSDEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemCSVEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemScriptEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportConsoleToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Form.Close raises FormClosing, and a handler that sets e.Cancel to True keeps the form open.
    ''' A form shown with Show is disposed once the close goes through, while one shown with
    ''' ShowDialog is only hidden.
    ''' </summary>
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignResources As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDesignRDLTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuild As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildValidate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyNodeXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXQueryTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataFormats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataNamespaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveDocX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NodeRDLTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignStyles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDrawingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDesignTOC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemJSonEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignCoverPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemRTFEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemCSSEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignCSS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemXSDDiagrams As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDataOpenXQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenDataTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataSchemaDiagram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawingDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DesignersToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewXMLTreeViewContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshTreeToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemChartDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartDesignerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileExportReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExportReportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExportReportWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportReportWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDesignRDLXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityDecryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSecurityAESSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDataXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicensing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicensingReportLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataTreeButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataTreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataContexts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblReportProperties As System.Windows.Forms.Label
    Friend WithEvents ToolsItemTextComparer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FromBlankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromTemplateFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromWizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemReportTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FromTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportTemplatesToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Like PublishToolStripButton, this button only opens its list of New choices. Each way of
    ''' creating a report is a separate item in that list.
    ''' </summary>
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NewFromBlankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFromTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFromTemplateFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFromWizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicensingManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemJSonQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemQueryDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindTreeToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' TreeView has no built-in text search. Nodes.Find(key, True) matches a node's Name, not its
    ''' Text, so a search by the label the user sees has to walk the nodes and compare their Text.
    ''' </summary>
    Friend WithEvents FindTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FragmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FragmentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportFragmentToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolsItemFragmentLibrary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateFragmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeExportToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCreateFragmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditNodeRDLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCreateSubReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateSubReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' For a node at the top level Parent is Nothing, so a sibling must go into the TreeView's own
    ''' Nodes collection. Otherwise it goes into the parent's Nodes. Inserting at the node's Index +
    ''' 1 places the sibling directly after it, for example at 3 for a node at Index 2.
    ''' </summary>
    Friend WithEvents NewSiblingTreeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportParagraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportDataTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportPivotTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportDataTreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportSubReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertReportFragmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewSiblingReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportFolderButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignQueries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDesignConstants As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignRules As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignReportSections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeFragmentToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDesignProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemReportExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportExplorerToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' PageSettings.Margins are held in hundredths of an inch. Where the dialog shows millimetres
    ''' and EnableMetric is False, it converts the values the wrong way, so margins shrink each time
    ''' the dialog is reopened and accepted.
    ''' </summary>
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog throws ArgumentException unless Document, PageSettings or PrinterSettings is set
    ''' before the call.
    ''' </summary>
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePublishToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPasteInGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteInGroupTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditMoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemXMLExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileShowRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataTableDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemDigitalStopwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportCalendarButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSecurityFileEncryptionTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataRunningTotals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataContextsToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblRefreshRequired As System.Windows.Forms.Label
    Friend WithEvents ToolsItemWebScrapingDesigner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataSheetButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewReportDataSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportDataSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemDataSheetsEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataGlobals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBuildGlobalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBuildRunningTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataExpressions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPDFTreeContextMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBuildReportItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildSectionPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemTextCleaner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsItemPDFViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPublish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementFilePackage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManagementPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsItemUtilityTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignerTreeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewReportDrawingButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewDrawingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertReportDrawingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " MRU Manager "

    ''' <summary>
    ''' This field is Nothing until something assigns it, so any call through it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private MRU As MIROVAN.UtilityLibrary.MRUFileManager

#End Region

#Region " Member Variables "

    ''' <summary>
    ''' Until code sets them, these flags read False, m_html reads 0 and m_button reads
    ''' MouseButtons.None.
    ''' </summary>
    Private m_ignoreDataControls As Boolean
    ''' <summary>
    ''' A flag like this blocks re-entry only if it is set before the guarded work starts and
    ''' cleared on every way out, exceptions included. One left True after a failure makes later
    ''' requests look as if the work were still running. These are plain fields, so they guard only
    ''' against re-entry on the UI thread.
    ''' </summary>
    Private m_inExecute As Boolean
    Private m_inValidate As Boolean
    Private m_inInitializeDB As Boolean
    Private m_inForeignDBConnect As Boolean
    Private XmlReportModified As Boolean
    ''' <summary>
    ''' This starts as Nothing, and VB's = compares Nothing as an empty string. On a fresh form,
    ''' comparing it with an empty editor text therefore gives True and reports no change, while
    ''' calling a member such as .Length on it throws.
    ''' </summary>
    Private LastReportXMLSaved As String
    ''' <summary>
    ''' Being Boolean, this cannot hold a DialogResult as it is. Converting one with CBool gives
    ''' True for every value except None (0), so OK (1) and Cancel (2) both become True.
    ''' </summary>
    Private m_LastDialogResult As Boolean
    Private m_ctlSelectData As Boolean
    Private m_button As MouseButtons
    ''' <summary>
    ''' A drag is usually started only once the mouse has moved outside SystemInformation.DragSize,
    ''' centred on the mouse-down point. The mouse-down position and the pressed button have to be
    ''' kept from MouseDown until MouseMove decides.
    ''' </summary>
    Private m_ctlMouseDown As Boolean
    Private m_drag As Boolean
    Private m_ctlMouseDownStarted As Boolean
    Private m_inSaveLayout As Boolean
    Private m_html As Integer
    ''' <summary>
    ''' Control.Visible reads False while any parent is hidden or the form is not yet shown, even
    ''' after it was set to True. A separate field like this records the requested state
    ''' independently of that.
    ''' </summary>
    Private m_reportViewVisible As Boolean

#End Region

#Region " Print Report "

    ''' <summary>
    ''' PrintDocument raises PrintPage once per page for as long as the handler sets HasMorePages to
    ''' True. Position and page count therefore have to be kept outside the handler between calls
    ''' and reset before the next Print.
    ''' </summary>
    Private m_printDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' A PrinterSettings made with its default constructor names the default printer. IsValid turns
    ''' False when PrinterName names a printer that is not installed, so a stored name needs
    ''' checking before printing.
    ''' </summary>
    Private g_printerSettings As System.Drawing.Printing.PrinterSettings

#End Region

#Region "Build_Log"

    ''' <summary>
    ''' A modeless form shown with Show is disposed when the user closes it, but this field still
    ''' points at it afterwards. Calling Show on it then throws ObjectDisposedException, so
    ''' IsDisposed has to be checked before the form is reused.
    ''' </summary>
    Private BuildLogform As ReportBuildLogForm

#End Region

#Region " Report Engine Object "

    Private _DataReportEngine As MIROVAN.DataReportEngine.ReportBase
    Private reportOutput As MIROVAN.DataReportEngine.ReportBaseOutput
    ''' <summary>
    ''' Like the other strings in this class, this starts as Nothing until assigned.
    ''' </summary>
    Private reportXmlOutput As String


#End Region

#Region " Report Event Sink "

    ' Catches the events coming from the report engine

    Private m_inBuild As Boolean

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' These are public fields, not properties. Assigning one runs no code, so the form acts on a
    ''' new value only when its own code next reads it. A PropertyGrid pointed at the form would not
    ''' list them either.
    ''' </summary>
    Public RememberFormSize As Boolean
    ''' <summary>
    ''' Form.Shown is raised only the first time a form is displayed, after Load. Hiding and showing
    ''' the form again raises neither, so a value read there is read only once.
    ''' </summary>
    Public ExecuteOnShow As Boolean
    Public HideDataView As Boolean
    ''' <summary>
    ''' Joining strings with &amp; treats Nothing as empty. With FormTitlePrefix still Nothing and
    ''' FormTitle set to "Sales", the result is "Sales", and no NullReferenceException is thrown.
    ''' </summary>
    Public FormTitle As String
    Public FormTitlePrefix As String
    ''' <summary>
    ''' Constructing a Font with a family name that is not installed raises no error. GDI+
    ''' substitutes a default family, so a misspelt name here quietly gives a different typeface.
    ''' </summary>
    Public NewReportFont As String

    ''' <summary>
    ''' These strings start as Nothing. VB's = operator and Len treat Nothing as an empty string,
    ''' but calling a member such as .Length or .Trim on it throws NullReferenceException.
    ''' </summary>
    Public LastReportXML As String
    Public ReportXML As String
    Public ReportFileName As String
    ''' <summary>
    ''' Declared without bounds, so both arrays are Nothing until something assigns them. Reading
    ''' Length on Nothing, or running For Each over it, throws NullReferenceException.
    ''' </summary>
    Public DataTables() As String
    Public DataColumns() As String

#End Region

#Region " Report Copy and Cut items "

    ''' <summary>
    ''' Shared, so one value serves every open instance of this form. An item copied or cut in one
    ''' designer window is what a paste in any other window sees. These slots outlive any single
    ''' form and keep their value until code assigns them again.
    ''' </summary>
    Public Shared ReportCopyReportItem As MIROVAN.DataReportEngine.ReportBase
    ''' <summary>
    ''' A Shared field keeps its object reachable for as long as the process runs. A cut or copied
    ''' item, and everything it refers to, stays in memory until the slot is given another value or
    ''' set to Nothing.
    ''' </summary>
    Public Shared ReportCutReportItem As MIROVAN.DataReportEngine.ReportBase
    ''' <summary>
    ''' This node is Shared like the two report items above it, so it may belong to the tree of a
    ''' different designer window than the one now pasting. A TreeNode can sit in only one TreeView
    ''' at a time, and adding one that is still attached elsewhere raises ArgumentException. Remove
    ''' detaches it first, or Clone makes a separate copy.
    ''' </summary>
    Public Shared ReportCutCopyNode As TreeNode


#End Region


#Region " Reporting "

    Private rptEngineObject As MIROVAN.DataReportEngine.Reporting
    Private rptEngineObject2 As MIROVAN.DataReportEngine.Reporting
    Private IsApplication As Boolean
    Private reportExecuted As Boolean
    ''' <summary>
    ''' Holding an Exception keeps its InnerException, its Data and anything they refer to alive.
    ''' Throwing this stored object again with Throw replaces its original stack trace, while
    ''' ExceptionDispatchInfo.Capture followed by Throw keeps it.
    ''' </summary>
    Private _LastException As Exception
    Private _LastSQL As String

#End Region

#Region " Publish Report Information Class "

#End Region


End Class
End Namespace
