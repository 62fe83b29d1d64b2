Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DrawingLibrary
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DrawingDesignerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

    ''' <summary>
    ''' The Windows Forms designer maintains the control declarations from here to the Fields
    ''' region. It rewrites them whenever the form is changed in the designer, so hand edits here
    ''' can be lost; keep hand-written state in the Fields region below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Docked to the bottom and 36 pixels tall, this panel holds btnOK and btnCancel. Both buttons
    ''' are anchored top-right, so they keep their distance from the right edge as the form widens.
    ''' At the starting client width of 784, OK spans x 620 to 695 and Cancel spans x 700 to 775,
    ''' which leaves a 9-pixel margin on the right.
    ''' </summary>
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' Cancel sits 5 pixels to the right of OK. If either button is moved or resized, change both
    ''' Location values together so they do not overlap.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents _imgList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Each strip docks by its default Dock value, and the form docks its children starting from
    ''' the last one added to Controls. This menu is added last, so it takes the topmost edge.
    ''' StatusStrip1 then takes the bottom edge, pnlOKCancel sits above it, _toolStrip and
    ''' GraphicsToolStrip stack below the menu, and SplitContainer1 fills what is left. Reordering
    ''' the Controls.Add calls reorders this stacking.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' The drop-down order is New, Open, Save, Save As, Save as SVG, a separator, then Close, so
    ''' the SVG command is placed beside the other save commands.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Ctrl+O is bound to this menu item only. OpenToolStripButton is a separate item with no
    ''' shortcut, so it needs its own Click handling that reaches the same open logic.
    ''' </summary>
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Ctrl+S is bound here, not on SaveToolStripButton. Both items have to run the same save path
    ''' or they will behave differently.
    ''' </summary>
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This separator sets Close apart from the create, open and save commands above it.
    ''' </summary>
    Friend WithEvents _mnuFileItem_13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMain As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SaveToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' InitializeComponent fills this strip with the New, Open and Save buttons. It docks directly
    ''' under the main menu and above GraphicsToolStrip.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The Edit items run in this order: Undo, Redo, a separator, Cut, Copy, Paste, Delete, a
    ''' separator, then Select All. GraphicsContextMenuStrip repeats the same sequence.
    ''' </summary>
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Edit menu items carry the Ctrl+Z, Y, X, C, V and A shortcuts. The matching context-menu
    ''' items have none, so a keyboard shortcut always arrives through the main-menu item.
    ''' </summary>
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This menu is created with the components container, so the form's components own it. The
    ''' constructor assigns it as CanvasCtl's ContextMenuStrip, which makes it appear on a
    ''' right-click over the canvas.
    ''' </summary>
    Friend WithEvents GraphicsContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item has no ShortcutKeys. Its Click must share the copy logic with mnuEditCopy, or
    ''' right-click copy and Ctrl+C will behave differently.
    ''' </summary>
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This separator divides Select All from the clipboard and delete commands, matching
    ''' _mnuEditItem_3 in the Edit menu.
    ''' </summary>
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item is the context-menu twin of mnuEditCut and has no shortcut of its own.
    ''' </summary>
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is the context-menu twin of mnuEditUndo. If undo availability enables or disables
    ''' one of them, update both so they stay in step.
    ''' </summary>
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This item is the context-menu twin of mnuEditPaste and is created without a shortcut.
    ''' </summary>
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents _mnuView_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item is bound to Ctrl+X.
    ''' </summary>
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is bound to Ctrl+V.
    ''' </summary>
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is bound to Ctrl+N. NewToolStripButton is a separate item that needs its own
    ''' handling of the same command.
    ''' </summary>
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is bound to Ctrl+Z.
    ''' </summary>
    Friend WithEvents mnuEditUndo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is bound to Ctrl+Y, not Ctrl+Shift+Z.
    ''' </summary>
    Friend WithEvents mnuEditRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditUndoSeperator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Save As and Save as SVG have no shortcut keys and are reached only through the File menu.
    ''' </summary>
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRecentSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileNewOpenToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Despite the Button suffix, the undo, redo, cut, copy and paste items declared here are
    ''' ToolStripMenuItem instances. Casting them to ToolStripButton fails at run time.
    ''' </summary>
    Friend WithEvents UndoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoRedoToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This strip is added to Controls after pnlOKCancel, so it docks at the very bottom and the
    ''' OK/Cancel panel sits just above it.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Spring makes this label absorb all spare strip width. That pushes the X and Y labels to the
    ''' right end and keeps the file name left-aligned in the remaining space.
    ''' </summary>
    Friend WithEvents FileNameStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentLengthStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' This label has no Spring setting, so it is only as wide as its current text. Its width
    ''' changes as the coordinate text grows from one digit to several.
    ''' </summary>
    Friend WithEvents XToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents YToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' This Windows Forms Timer raises Tick on the UI thread. Its handler can update the status
    ''' labels directly, but the window does not respond while the handler runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CutCopyToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpenImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertImageToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' No ShortcutKeys is set here, so pressing the Delete key does not trigger this item. Only a
    ''' click on the menu entry does.
    ''' </summary>
    Friend WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item is the context-menu twin of mnuEditDelete and also has no key binding.
    ''' </summary>
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Insert menu lists 18 items. Shapes come first, then Text, the two image sources, and the
    ''' gauge, barcode, QR code, block bar and clock items. Its order matches GraphicsToolStrip.
    ''' </summary>
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ellipsis in the text follows the menu convention that this command opens a dialog before
    ''' it acts. InsertBase64ToolStripMenuItem is labelled the same way.
    ''' </summary>
    Friend WithEvents mnuInsertImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsertRtf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents pnlToolbox As System.Windows.Forms.Panel
    ''' <summary>
    ''' The split puts the canvas panel in Panel1 on the left and the property grid in Panel2 on the
    ''' right. SplitterDistance is measured in pixels from the left edge.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' This and GraphicsToolStrip are Private while the other controls are Friend, so only code
    ''' inside this class can reach them.
    ''' </summary>
    Private WithEvents GraphicsProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents tlpToolBox As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblToolBox As System.Windows.Forms.Label
    ''' <summary>
    ''' The Flow layout wraps buttons onto extra rows when the form is too narrow, instead of moving
    ''' them into an overflow drop-down. Each extra row makes the strip taller and pushes
    ''' SplitContainer1 down.
    ''' </summary>
    Private WithEvents GraphicsToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Select is the first of the 18 items on the graphics strip. No button here sets CheckOnClick,
    ''' so a tool appears pressed only if code sets its Checked state.
    ''' </summary>
    Friend WithEvents SelectBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RectBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents LineBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ElipseBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents RRectBtn As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Clicking a drop-down button opens its list and does not run a command itself. The text tool
    ''' is chosen through SimpleTextBtn's Click.
    ''' </summary>
    Friend WithEvents textMnu As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' This is the item in textMnu's drop-down that InitializeComponent adds.
    ''' </summary>
    Friend WithEvents SimpleTextBtn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTFBtn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArcBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents PolyBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents CurveBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShapes As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents GroupBtn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeGroupBtn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MergePolygonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMergePolygons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrontBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditClearSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMirror As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMirrorX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMirrorY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMirrorXY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolsGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiamondBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents TriangleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents StarBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Width and height are typed into ToolStripTextBox controls, not numeric controls. Their Text
    ''' can be empty, non-numeric or out of range, and must be checked before it is used to size the
    ''' canvas.
    ''' </summary>
    Friend WithEvents CanvasWidthToolStripMenuItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CanvasHeightToolStripMenuItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ZoomToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsertArc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertCircle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertRect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertStar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertTriangle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertRRect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertDiamond As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CanvasToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnZoom As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Zoom500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom125 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnZoomIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnZoomOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertPolygon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToFrontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnLockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsUnLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUnLock As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PublishToolStripButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PDFToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WebToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so its handler must not touch the form's controls
    ''' directly. ProgressChanged and RunWorkerCompleted are raised on the thread that called
    ''' RunWorkerAsync, which is the UI thread when publishing starts from a menu item or button. An
    ''' exception thrown in DoWork is not raised there; it arrives in the Error property of
    ''' RunWorkerCompleted.
    ''' </summary>
    Friend WithEvents bwkPublish As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuFilePublish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePublishPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePublishDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilePublishWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordToolStripButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportShape As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsertImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportShapeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileExportShape As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlpTitleBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitleBar1 As System.Windows.Forms.Label
    Friend WithEvents pnlCanvas As System.Windows.Forms.Panel
    Friend WithEvents mnuInsertGauge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This button sits among the gauge, barcode, QR code, block bar and clock buttons, which
    ''' follow the same order as the lower half of the Insert menu.
    ''' </summary>
    Friend WithEvents GaugeBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuToolsCanvas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CanvasBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item sits in the Insert menu between Image and Gauge, and pairs with ImageFromBase64Btn
    ''' on the graphics strip.
    ''' </summary>
    Friend WithEvents InsertBase64ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like textMnu, this drop-down only opens its list. The work is done by ImageFromFileBtn or
    ''' ImageFromBase64Btn.
    ''' </summary>
    Friend WithEvents ImageBtn As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' This is the toolbar counterpart of mnuInsertImage.
    ''' </summary>
    Friend WithEvents ImageFromFileBtn As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the toolbar counterpart of InsertBase64ToolStripMenuItem.
    ''' </summary>
    Friend WithEvents ImageFromBase64Btn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' In the Insert menu, Barcode comes before QR Code, even though the fields are declared the
    ''' other way round.
    ''' </summary>
    Friend WithEvents mnuInsertQRCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsertBarcode As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The QR Code button follows BarcodeBtn on the graphics strip, the same order as in the Insert
    ''' menu.
    ''' </summary>
    Friend WithEvents QrCodeBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BarcodeBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Although it is declared late, InitializeComponent places this item in the File menu directly
    ''' after Save As.
    ''' </summary>
    Friend WithEvents mnuFileSaveSVG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlockBarBtn As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This item and mnuInsertClock are the last two entries in the Insert menu. They pair with
    ''' BlockBarBtn and ClockBtn at the end of the graphics strip.
    ''' </summary>
    Friend WithEvents mnuInsertBlockBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClockBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInsertClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditShapes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShapesBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInsertGroup As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Pie and Cylinder come last among the plain shape buttons, just before the Text drop-down.
    ''' </summary>
    Friend WithEvents PieBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInsertPie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CylBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInsertCylinder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' This field has the same name as its type, and System.Drawing.Printing is imported. So the
    ''' bare name PrintDocument inside this class refers to this field, not the class, and creating
    ''' a new document object needs the qualified type name. PrintDialog and PageSetupDialog share
    ''' their type names in the same way.
    ''' </summary>
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuViewBase64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Lays out the window; the canvas control is put in its scrolling panel once the window is made, at its page size (CanvasCtl.ResizeCanvas).
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' This must follow InitializeComponent, because GraphicsContextMenuStrip is created there
        ' and would otherwise still be Nothing. Storing the control in the WithEvents field is
        ' also what attaches this class's canvas Handles clauses.
        CanvasCtl = New MIROVAN.DrawingLibrary.CanvasCtl With {.Name = "CanvasCtl", .BackColor = Color.White, .ContextMenuStrip = GraphicsContextMenuStrip}
        ' pnlCanvas has AutoScroll set, and the canvas is not docked. The canvas's own size
        ' therefore sets the panel's scroll range, and scroll bars appear when it is larger than
        ' the visible area.
        pnlCanvas.Controls.Add(CanvasCtl)
        ' Sizing happens after the Add, so the size set here becomes the scroll extent of
        ' pnlCanvas.
        CanvasCtl.ResizeCanvas()
        ' The grid edits this object directly by reflection. If CanvasCtl.Canvas is later replaced
        ' with another object, the grid keeps showing the old one until SelectedObject is assigned
        ' again.
        GraphicsProperties.SelectedObject = CanvasCtl.Canvas
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip With {.Name = "MainMenu1"}
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem("&File") With {.Name = "mnuFile"}
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem("&New") With {.Name = "mnuFileNew", .ShortcutKeys = Keys.Control Or Keys.N}
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem("&Open...") With {.Name = "mnuFileOpen", .ShortcutKeys = Keys.Control Or Keys.O}
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem("&Save") With {.Name = "mnuFileSave", .ShortcutKeys = Keys.Control Or Keys.S}
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem("Save &As...") With {.Name = "mnuFileSaveAs"}
        Me._mnuFileItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem("&Close") With {.Name = "mnuFileClose"}
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem("&Edit") With {.Name = "mnuEdit"}
        Me.mnuEditUndo = New System.Windows.Forms.ToolStripMenuItem("&Undo") With {.Name = "mnuEditUndo", .ShortcutKeys = Keys.Control Or Keys.Z}
        Me.mnuEditRedo = New System.Windows.Forms.ToolStripMenuItem("&Redo") With {.Name = "mnuEditRedo", .ShortcutKeys = Keys.Control Or Keys.Y}
        Me.mnuEditUndoSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem("Cu&t") With {.Name = "mnuEditCut", .ShortcutKeys = Keys.Control Or Keys.X}
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem("&Copy") With {.Name = "mnuEditCopy", .ShortcutKeys = Keys.Control Or Keys.C}
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem("&Paste") With {.Name = "mnuEditPaste", .ShortcutKeys = Keys.Control Or Keys.V}
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem("&Delete") With {.Name = "mnuEditDelete"}
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditSelectAll = New System.Windows.Forms.ToolStripMenuItem("Select &All") With {.Name = "mnuEditSelectAll", .ShortcutKeys = Keys.Control Or Keys.A}
        Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem("&Insert") With {.Name = "mnuInsert"}
        Me.mnuInsertRect = New System.Windows.Forms.ToolStripMenuItem("&Rectangle") With {.Name = "mnuInsertRect"}
        Me.mnuInsertCircle = New System.Windows.Forms.ToolStripMenuItem("&Ellipse") With {.Name = "mnuInsertCircle"}
        Me.mnuInsertRRect = New System.Windows.Forms.ToolStripMenuItem("R&ounded Rectangle") With {.Name = "mnuInsertRRect"}
        Me.mnuInsertLine = New System.Windows.Forms.ToolStripMenuItem("&Line") With {.Name = "mnuInsertLine"}
        Me.mnuInsertArc = New System.Windows.Forms.ToolStripMenuItem("&Arc") With {.Name = "mnuInsertArc"}
        Me.mnuInsertStar = New System.Windows.Forms.ToolStripMenuItem("&Star") With {.Name = "mnuInsertStar"}
        Me.mnuInsertTriangle = New System.Windows.Forms.ToolStripMenuItem("&Triangle") With {.Name = "mnuInsertTriangle"}
        Me.mnuInsertDiamond = New System.Windows.Forms.ToolStripMenuItem("&Diamond") With {.Name = "mnuInsertDiamond"}
        Me.mnuInsertPie = New System.Windows.Forms.ToolStripMenuItem("&Pie") With {.Name = "mnuInsertPie"}
        Me.mnuInsertCylinder = New System.Windows.Forms.ToolStripMenuItem("&Cylinder") With {.Name = "mnuInsertCylinder"}
        Me.mnuInsertText = New System.Windows.Forms.ToolStripMenuItem("Te&xt") With {.Name = "mnuInsertText"}
        Me.mnuInsertImage = New System.Windows.Forms.ToolStripMenuItem("&Image...") With {.Name = "mnuInsertImage"}
        Me.InsertBase64ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Image from &Base64...") With {.Name = "InsertBase64ToolStripMenuItem"}
        Me.mnuInsertGauge = New System.Windows.Forms.ToolStripMenuItem("&Gauge") With {.Name = "mnuInsertGauge"}
        Me.mnuInsertBarcode = New System.Windows.Forms.ToolStripMenuItem("Bar&code") With {.Name = "mnuInsertBarcode"}
        Me.mnuInsertQRCode = New System.Windows.Forms.ToolStripMenuItem("&QR Code") With {.Name = "mnuInsertQRCode"}
        Me.mnuInsertBlockBar = New System.Windows.Forms.ToolStripMenuItem("Bloc&k Bar") With {.Name = "mnuInsertBlockBar"}
        Me.mnuInsertClock = New System.Windows.Forms.ToolStripMenuItem("Cloc&k") With {.Name = "mnuInsertClock"}
        Me.mnuFileSaveSVG = New System.Windows.Forms.ToolStripMenuItem("Save as S&VG...") With {.Name = "mnuFileSaveSVG"}
        Me._toolStrip = New System.Windows.Forms.ToolStrip With {.Name = "_toolStrip"}
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton("New") With {.Name = "NewToolStripButton"}
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton("Open") With {.Name = "OpenToolStripButton"}
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton("Save") With {.Name = "SaveToolStripButton"}
        Me.GraphicsToolStrip = New System.Windows.Forms.ToolStrip With {.Name = "GraphicsToolStrip", .LayoutStyle = ToolStripLayoutStyle.Flow}
        Me.SelectBtn = New System.Windows.Forms.ToolStripButton("Select") With {.Name = "SelectBtn"}
        Me.RectBtn = New System.Windows.Forms.ToolStripButton("Rectangle") With {.Name = "RectBtn"}
        Me.ElipseBtn = New System.Windows.Forms.ToolStripButton("Ellipse") With {.Name = "ElipseBtn"}
        Me.RRectBtn = New System.Windows.Forms.ToolStripButton("Rounded") With {.Name = "RRectBtn"}
        Me.LineBtn = New System.Windows.Forms.ToolStripButton("Line") With {.Name = "LineBtn"}
        Me.ArcBtn = New System.Windows.Forms.ToolStripButton("Arc") With {.Name = "ArcBtn"}
        Me.StarBtn = New System.Windows.Forms.ToolStripButton("Star") With {.Name = "StarBtn"}
        Me.TriangleBtn = New System.Windows.Forms.ToolStripButton("Triangle") With {.Name = "TriangleBtn"}
        Me.DiamondBtn = New System.Windows.Forms.ToolStripButton("Diamond") With {.Name = "DiamondBtn"}
        Me.PieBtn = New System.Windows.Forms.ToolStripButton("Pie") With {.Name = "PieBtn"}
        Me.CylBtn = New System.Windows.Forms.ToolStripButton("Cylinder") With {.Name = "CylBtn"}
        Me.textMnu = New System.Windows.Forms.ToolStripDropDownButton("Text") With {.Name = "textMnu"}
        Me.SimpleTextBtn = New System.Windows.Forms.ToolStripMenuItem("Plain Text") With {.Name = "SimpleTextBtn"}
        Me.ImageBtn = New System.Windows.Forms.ToolStripDropDownButton("Image") With {.Name = "ImageBtn"}
        Me.ImageFromFileBtn = New System.Windows.Forms.ToolStripMenuItem("From File...") With {.Name = "ImageFromFileBtn"}
        Me.ImageFromBase64Btn = New System.Windows.Forms.ToolStripMenuItem("From Base64...") With {.Name = "ImageFromBase64Btn"}
        Me.GaugeBtn = New System.Windows.Forms.ToolStripButton("Gauge") With {.Name = "GaugeBtn"}
        Me.BarcodeBtn = New System.Windows.Forms.ToolStripButton("Barcode") With {.Name = "BarcodeBtn"}
        Me.QrCodeBtn = New System.Windows.Forms.ToolStripButton("QR Code") With {.Name = "QrCodeBtn"}
        Me.BlockBarBtn = New System.Windows.Forms.ToolStripButton("Block Bar") With {.Name = "BlockBarBtn"}
        Me.ClockBtn = New System.Windows.Forms.ToolStripButton("Clock") With {.Name = "ClockBtn"}
        Me.GraphicsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components) With {.Name = "GraphicsContextMenuStrip"}
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Undo") With {.Name = "UndoToolStripMenuItem"}
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Redo") With {.Name = "RedoToolStripMenuItem"}
        Me.UndoToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Cu&t") With {.Name = "CutToolStripMenuItem"}
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Copy") With {.Name = "CopyToolStripMenuItem"}
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Paste") With {.Name = "PasteToolStripMenuItem"}
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Delete") With {.Name = "DeleteToolStripMenuItem"}
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Select &All") With {.Name = "SelectAllToolStripMenuItem"}
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer With {.Name = "SplitContainer1", .Dock = DockStyle.Fill}
        Me.pnlCanvas = New System.Windows.Forms.Panel With {.Name = "pnlCanvas", .Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.White}
        Me.GraphicsProperties = New System.Windows.Forms.PropertyGrid With {.Name = "GraphicsProperties", .Dock = DockStyle.Fill}
        Me.pnlOKCancel = New System.Windows.Forms.Panel With {.Name = "pnlOKCancel", .Dock = DockStyle.Bottom, .Size = New Size(784, 36)}
        Me.btnOK = New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "&OK", .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(620, 6), .Size = New Size(75, 23)}
        Me.btnCancel = New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "&Cancel", .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(700, 6), .Size = New Size(75, 23)}
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip With {.Name = "StatusStrip1"}
        Me.FileNameStatusLabel = New System.Windows.Forms.ToolStripStatusLabel With {.Name = "FileNameStatusLabel", .Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Me.XToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel With {.Name = "XToolStripStatusLabel"}
        Me.YToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel With {.Name = "YToolStripStatusLabel"}
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSaveSVG, Me._mnuFileItem_13, Me.mnuFileClose})
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditUndoSeperator, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditDelete, Me._mnuEditItem_3, Me.mnuEditSelectAll})
        Me.mnuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertRect, Me.mnuInsertCircle, Me.mnuInsertRRect, Me.mnuInsertLine, Me.mnuInsertArc, Me.mnuInsertStar, Me.mnuInsertTriangle, Me.mnuInsertDiamond, Me.mnuInsertPie, Me.mnuInsertCylinder, Me.mnuInsertText, Me.mnuInsertImage, Me.InsertBase64ToolStripMenuItem, Me.mnuInsertGauge, Me.mnuInsertBarcode, Me.mnuInsertQRCode, Me.mnuInsertBlockBar, Me.mnuInsertClock})
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuInsert})
        '
        '_toolStrip and GraphicsToolStrip
        '
        Me._toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton})
        Me.GraphicsToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectBtn, Me.RectBtn, Me.ElipseBtn, Me.RRectBtn, Me.LineBtn, Me.ArcBtn, Me.StarBtn, Me.TriangleBtn, Me.DiamondBtn, Me.PieBtn, Me.CylBtn, Me.textMnu, Me.ImageBtn, Me.GaugeBtn, Me.BarcodeBtn, Me.QrCodeBtn, Me.BlockBarBtn, Me.ClockBtn})
        Me.textMnu.DropDownItems.Add(Me.SimpleTextBtn)
        Me.ImageBtn.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageFromFileBtn, Me.ImageFromBase64Btn})
        Me.GraphicsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.UndoToolStripSeparator, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator16, Me.SelectAllToolStripMenuItem})
        '
        'SplitContainer1: the canvas, and the properties of the drawing
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlCanvas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GraphicsProperties)
        Me.SplitContainer1.SplitterDistance = 560
        '
        'pnlOKCancel and StatusStrip1
        '
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileNameStatusLabel, Me.XToolStripStatusLabel, Me.YToolStripStatusLabel})
        '
        'DrawingDesignerForm
        '
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GraphicsToolStrip)
        Me.Controls.Add(Me._toolStrip)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "DrawingDesignerForm"
        Me.Text = "Drawing Designer"
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#Region "Fields"

    ''' <summary>
    ''' MRUFileManager comes from UtilityLibrary, the same library that supplies the IMRUClient
    ''' interface this form implements.
    ''' </summary>
    Private XMRUM As MRUFileManager
    Private _appPath As String

    ''' <summary>
    ''' The bare name PrinterSettings resolves through the System.Drawing.Printing import.
    ''' </summary>
    Private _PrinterSettings As PrinterSettings

    Private m_maximized As Boolean
    ''' <summary>
    ''' This flag starts as False, so a freshly constructed form reports no unsaved changes until
    ''' code sets it.
    ''' </summary>
    Private m_dirty As Boolean

    ''' <summary>
    ''' This field is Nothing until a file is opened or saved, so a save path that reads it first
    ''' has to treat Nothing as "no file yet".
    ''' </summary>
    Private m_filename As String
    Private m_helpFilename As String

    ''' <summary>
    ''' Every field in this region starts at its type's default. Boolean flags are False, and the
    ''' Point is (0, 0). The String fields, including _ShapeType, _Clipboard and _ActivePage, are
    ''' Nothing rather than empty until assigned, so code that reads them first must allow for
    ''' Nothing.
    ''' </summary>
    Private _isShapeMoving As Boolean
    Private _shouldSelectPage As Boolean
    Private _IsSelected As Boolean
    ''' <summary>
    ''' Outline and fill colors are stored as strings, not Color values, so they must be converted
    ''' before use in drawing. Both are Nothing until assigned.
    ''' </summary>
    Private _OutlineColor As String
    Private _FillColor As String
    Private _IsPrintPreview As Boolean
    Private _IsPrinting As Boolean
    Private _OrgScrollPositoin As System.Drawing.Point

    ''' <summary>
    ''' This is a plain field, not a WithEvents field, so events raised by the shape it holds reach
    ''' no Handles clause in this class.
    ''' </summary>
    Private _Shape As MIROVAN.DrawingLibrary.Shape

    ''' <summary>
    ''' WithEvents binds this class's Handles clauses to whatever canvas this field holds. Assigning
    ''' a new canvas detaches the handlers from the old one and attaches them to the new one. While
    ''' the field is Nothing, no canvas events reach this form. A canvas that is created but never
    ''' stored here raises events that no Handles clause in this class receives.
    ''' </summary>
    Private WithEvents CanvasCtl As MIROVAN.DrawingLibrary.CanvasCtl

    ''' <summary>
    ''' This is a String, not an enumeration, so the compiler does not check comparisons against it.
    ''' A misspelled shape-type name simply matches nothing.
    ''' </summary>
    Private _ShapeType As String
    Private _Clipboard As String

    Private _IsReady As Boolean

    Private _Exception As Exception

    ''' <summary>
    ''' An IEnumerable gives no count or index. A lazily built sequence is evaluated again each time
    ''' it is enumerated, so code that needs a fixed snapshot of the visible or selected shapes has
    ''' to copy it to a list first.
    ''' </summary>
    Private _VisibleShapes As IEnumerable(Of Object)
    ''' <summary>
    ''' Declared as IEnumerable(Of Object), its items need a cast before any shape-specific member
    ''' can be used.
    ''' </summary>
    Private _SelectedShapes As IEnumerable(Of Object)

    ''' <summary>
    ''' The active page is identified by a String, not an index or an object reference.
    ''' </summary>
    Private _ActivePage As String

    ''' <summary>
    ''' As a 64-bit Long this holds values above Int32.MaxValue (2,147,483,647) without overflowing.
    ''' </summary>
    Private m_Length As Long

    ''' <summary>
    ''' The same rule applies here as for the canvas. The Handles clauses for the sink and for the
    ''' collection editor follow whichever instance these fields hold, and receive nothing while a
    ''' field is Nothing.
    ''' </summary>
    Private WithEvents EventSink As MIROVAN.DrawingLibrary.EventSink
    ''' <summary>
    ''' This is a WithEvents field like EventSink, so its Handles clauses follow whichever editor
    ''' instance is stored here.
    ''' </summary>
    Private WithEvents ScreenCollectionEditor As MIROVAN.DrawingLibrary.ScreenCollectionEditor

#End Region

End Class
