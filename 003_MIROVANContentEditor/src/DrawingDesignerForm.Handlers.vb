' Runs the menu, toolbar and canvas events of a drawing designer window. The file commands keep a
' drawing as the canvas control's serialized bytes and can also write its SVG text. The edit
' commands pass straight to the canvas control, and the shape buttons set the canvas's current
' drawing tool. The property grid shows the current selection. m_filename is the state these
' handlers share: Open and Save As set it, New clears it, and Save writes to it or falls back to
' Save As. Editor windows that the drawing library asks for through shared EventSink events are
' joined on Load and left on FormClosed, so every open designer hears every request.
Imports MIROVAN.DrawingLibrary
Imports MIROVAN.UtilityLibrary

Partial Public Class DrawingDesignerForm
    Inherits Form
    Implements IMRUClient

    Private Sub txtID_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TabTarget_Enter(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SendToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpen.Click, OpenToolStripButton.Click
        ' A cancelled dialog changes nothing. A chosen file goes through OpenMRUFile, the same
        ' path the recent-files list uses, so loading, error reporting and the filename
        ' bookkeeping happen in one place.
        Using dialog As New OpenFileDialog With {.Filter = DrawingFilter}
            If dialog.ShowDialog(Me) = DialogResult.OK Then OpenMRUFile(dialog.FileName)
        End Using
    End Sub

    Private Sub ReviewProgressToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The result is set before Close so that a caller which showed this form with ShowDialog
        ' reads OK. The OK and Cancel buttons close the form the same way and differ only in this
        ' value.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each Edit handler is wired to both a toolbar or context item and the matching Edit menu
    ''' item, so both routes make the same single canvas call. The canvas control decides what Undo,
    ''' Cut, Paste and the rest act on.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UndoToolStripMenuItem.Click, mnuEditUndo.Click
        CanvasCtl.Undo()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RedoToolStripMenuItem.Click, mnuEditRedo.Click
        CanvasCtl.Redo()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllToolStripMenuItem.Click, mnuEditSelectAll.Click
        CanvasCtl.SelectAll()
    End Sub

    Private Sub UpdateMenuState()

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click, mnuEditCut.Click
        CanvasCtl.Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click, mnuEditCopy.Click
        CanvasCtl.Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click, mnuEditPaste.Click
        CanvasCtl.Paste()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click, mnuEditDelete.Click
        CanvasCtl.Delete()
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub GoToToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ZoomResetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub EditText(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef value As String, ByRef result As DialogResult)

    End Sub

    Private Sub EditTextInline(ByRef value As String, ByRef result As DialogResult)

    End Sub

    Private Sub EditCaption(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef value As String, ByRef result As DialogResult)

    End Sub

    Private Sub EditWorkFile(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByVal value As Object, ByRef result As DialogResult)

    End Sub

    Private Sub EditNote(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef value As String, ByRef result As DialogResult, ByVal isNew As Boolean)

    End Sub

    Private Sub EditStickyNote(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef result As DialogResult)

    End Sub

    Private Sub EditStyle(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef style As Style, ByRef result As DialogResult, ByVal isNew As Boolean)

    End Sub

    Private Sub EditShape(ByVal editorService As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef value As String, ByRef result As DialogResult, ByVal isNew As Boolean)

    End Sub

    Private Sub IndentButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub LinesOutdentButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ChooseFromSiteMenuButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub OpenHTMLInWord()

    End Sub

    Private Function CheckSpelling() As DialogResult
        Return Nothing
    End Function

    Private Sub CheckSpellingSelection()

    End Sub

    ''' <summary>
    ''' Always returns True, so every caller sees the publish as succeeded.
    ''' </summary>
    Public Function DoPublish() As Boolean
        Return True

    End Function

    ''' <summary>
    ''' Opens a recent drawing: the file holds a serialized canvas, which the canvas control loads.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal filename As String) Implements UtilityLibrary.IMRUClient.OpenMRUFile
        ' a file that is no drawing is reported as the canvas reports a bad objects file; the drawing
        ' stays as it was
        Try
            ' The whole file is read into memory and handed to the canvas as one byte array.
            CanvasCtl.Deserialize(IO.File.ReadAllBytes(filename))
        Catch ex As Exception When TypeOf ex Is Runtime.Serialization.SerializationException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is IO.IOException
            MessageBox.Show("Exception:" & ex.Message, "Load error:")
            ' Leaving here skips the lines below, so after a failed load m_filename and the status
            ' label still name the file that was open before.
            Exit Sub
        End Try
        ' After a successful load, the grid is pointed at the canvas itself and replaces whatever
        ' selection it showed before.
        GraphicsProperties.SelectedObject = CanvasCtl.Canvas
        ' Recording the name lets a later Save write back to this file without asking.
        m_filename = filename
        FileNameStatusLabel.Text = filename
    End Sub

    ''' <summary>
    ''' Open and Save As share this filter, so both dialogs offer the same .drw choice first and All
    ''' files second.
    ''' </summary>
    Private Const DrawingFilter As String = "Drawings (*.drw)|*.drw|All files (*.*)|*.*"

    ''' <summary>
    ''' A new drawing: the canvas is cleared and has no file yet.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileNew.Click, NewToolStripButton.Click
        CanvasCtl.Clear()
        ' Clearing the name routes the next Save through Save As, because mnuFileSave_Click treats
        ' Nothing as "no file yet".
        m_filename = Nothing
        FileNameStatusLabel.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Saves the drawing (the serialized canvas) to its file, or to one asked for when it has none.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click, SaveToolStripButton.Click
        ' IsNullOrEmpty covers both the Nothing that New leaves and an empty string. Example:
        ' after New, Save calls Save As; the dialog sets m_filename to "a.drw" and calls back into
        ' this method, which now writes. Control then returns through Save As to the Return below.
        If String.IsNullOrEmpty(m_filename) Then
            mnuFileSaveAs_Click(sender, e)
            ' Without this Return, the outer call would go on after Save As. It would write a
            ' second time, or, if the dialog was cancelled, pass a Nothing path to WriteAllBytes.
            Return
        End If
        ' WriteAllBytes replaces any existing file whole. An exception from the write is not
        ' caught here, and it skips the two lines below, so the drawing stays marked dirty when
        ' nothing was saved.
        IO.File.WriteAllBytes(m_filename, CanvasCtl.Serialize())
        CanvasCtl.SetIsDirty(False)
        FileNameStatusLabel.Text = m_filename
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveAs.Click
        Using dialog As New SaveFileDialog With {.Filter = DrawingFilter}
            ' Cancelling keeps m_filename as it was. A drawing that had a file keeps it, and one
            ' without a file stays unsaved.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            m_filename = dialog.FileName
        End Using
        ' The save itself happens after the dialog is disposed. It reuses Save, so the write, the
        ' clean flag and the status label are handled in one place.
        mnuFileSave_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A shape button or Insert item picks the canvas's drawing tool: the next drag on the canvas
    ''' draws that shape.
    ''' </summary>
    Private Sub ShapeTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectBtn.Click, RectBtn.Click, ElipseBtn.Click, RRectBtn.Click, LineBtn.Click, ArcBtn.Click, StarBtn.Click, TriangleBtn.Click, DiamondBtn.Click, PieBtn.Click, CylBtn.Click, mnuInsertRect.Click, mnuInsertCircle.Click, mnuInsertRRect.Click, mnuInsertLine.Click, mnuInsertArc.Click, mnuInsertStar.Click, mnuInsertTriangle.Click, mnuInsertDiamond.Click, mnuInsertPie.Click, mnuInsertCylinder.Click,
            SimpleTextBtn.Click, mnuInsertText.Click, ImageFromFileBtn.Click, mnuInsertImage.Click, ImageFromBase64Btn.Click, InsertBase64ToolStripMenuItem.Click, GaugeBtn.Click, mnuInsertGauge.Click,
            BarcodeBtn.Click, mnuInsertBarcode.Click, QrCodeBtn.Click, mnuInsertQRCode.Click, BlockBarBtn.Click, mnuInsertBlockBar.Click, ClockBtn.Click, mnuInsertClock.Click
        ' Maps each handled button or menu item, the sender, to the tool code that the canvas's
        ' Option takes. A button and its Insert item share one code; for example, StarBtn and
        ' mnuInsertStar both give "STR". Every control in the Handles list is a key here. A
        ' control added to Handles without an entry would make the lookup below throw
        ' KeyNotFoundException.
        Dim tools As New Dictionary(Of Object, String) From {
            {SelectBtn, "select"}, {RectBtn, "DR"}, {ElipseBtn, "ELL"}, {RRectBtn, "DRR"}, {LineBtn, "LI"}, {ArcBtn, "ARC"},
            {StarBtn, "STR"}, {TriangleBtn, "TR"}, {DiamondBtn, "DM"}, {PieBtn, "PIE"}, {CylBtn, "CYL"},
            {mnuInsertRect, "DR"}, {mnuInsertCircle, "ELL"}, {mnuInsertRRect, "DRR"}, {mnuInsertLine, "LI"}, {mnuInsertArc, "ARC"},
            {mnuInsertStar, "STR"}, {mnuInsertTriangle, "TR"}, {mnuInsertDiamond, "DM"}, {mnuInsertPie, "PIE"}, {mnuInsertCylinder, "CYL"},
            {SimpleTextBtn, "STB"}, {mnuInsertText, "STB"}, {ImageFromFileBtn, "IB"}, {mnuInsertImage, "IB"}, {ImageFromBase64Btn, "B64"}, {InsertBase64ToolStripMenuItem, "B64"},
            {GaugeBtn, "GAUGE"}, {mnuInsertGauge, "GAUGE"}, {BarcodeBtn, "BARCODE"}, {mnuInsertBarcode, "BARCODE"}, {QrCodeBtn, "QRCODE"}, {mnuInsertQRCode, "QRCODE"},
            {BlockBarBtn, "BLOCKBAR"}, {mnuInsertBlockBar, "BLOCKBAR"}, {ClockBtn, "CLOCK"}, {mnuInsertClock, "CLOCK"}}
        ' The keys are the control objects themselves, so the lookup matches the exact instance
        ' that raised Click.
        CanvasCtl.Option = tools(sender)
    End Sub

    ''' <summary>
    ''' The text of a new text box drawn with the text tool, or of a text box, barcode or QR code
    ''' double-clicked, asked for in the content window.
    ''' </summary>
    Private Sub CanvasCtl_EditText(ByRef text As String) Handles CanvasCtl.EditText, CanvasCtl.EditBarcode, CanvasCtl.EditQrCode
        ' text is ByRef. The canvas gets the window's text only on OK, and a cancel hands back the
        ' text it passed in. One handler serves all three canvas events because they share this
        ' signature.
        Using form As New InsertContentForm(text)
            If form.ShowDialog(Me) = DialogResult.OK Then text = form.Content.Text
        End Using
    End Sub

    ''' <summary>
    ''' The shapes chosen on the canvas (or the canvas, when none is) show in the property grid.
    ''' </summary>
    Private Sub CanvasCtl_objectSelected(ByVal sender As Object, ByVal e As PropertyEventArgs) Handles CanvasCtl.objectSelected
        ' Nothing and an empty array both mean "no selection", so the canvas's own properties
        ' show. With several shapes, the PropertyGrid shows only the properties they have in
        ' common.
        If e.Shapes Is Nothing OrElse e.Shapes.Length = 0 Then
            GraphicsProperties.SelectedObject = CanvasCtl.Canvas
        Else
            GraphicsProperties.SelectedObjects = e.Shapes
        End If
    End Sub

    ''' <summary>
    ''' A value changed in the property grid is kept for Undo and drawn.
    ''' </summary>
    Private Sub GraphicsProperties_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles GraphicsProperties.PropertyValueChanged
        ' Runs for any property edited in the grid, whether on the canvas or on one or several
        ' selected shapes. The change is recorded before the redraw.
        CanvasCtl.propertyChanged()
        CanvasCtl.Redraw(True)
    End Sub

    ''' <summary>
    ''' The property grid's text editor (a barcode's or QR code's value, a text box's text) is the
    ''' content window; the grid of another open designer is left to that designer.
    ''' </summary>
    Private Sub OnOpenTextEditor(ByVal wfes As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef content As String, ByRef result As DialogResult, ByVal readOnlyText As Boolean)
        ' When the editor service is a Control, FindForm gives the form that holds the grid that
        ' asked. When it is not a Control, gridForm stays Nothing, the TypeOf test below is False,
        ' and this designer goes on.
        Dim gridForm As Form = If(TypeOf wfes Is Control, DirectCast(wfes, Control).FindForm(), Nothing)
        ' Example: designers A and B are open and B's grid asks. A's handler finds gridForm is B
        ' and returns, and B's handler shows the window. A service that is no Control, or a grid
        ' on a form that is no designer, passes this check in every designer that has joined.
        If TypeOf gridForm Is DrawingDesignerForm AndAlso gridForm IsNot Me Then Return
        Using form As New InsertContentForm(content)
            ' content is replaced only on OK. Any other result, such as Cancel, leaves the grid's
            ' original text and reports that result back through result.
            result = form.ShowDialog(Me)
            If result = DialogResult.OK Then content = form.Content.Text
        End Using
    End Sub

    ''' <summary>
    ''' The property grid's Base64 editor is the Base64 image window of the Base64 image tool.
    ''' </summary>
    Private Shared Sub OnOpenBase64Editor(ByVal wfes As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef content As String, ByRef result As DialogResult)
        ' This handler is Shared and has no owner form to compare against. It relies on the result
        ' check in OnOpenBase64Form so that only one window opens.
        OnOpenBase64Form(content, result)
    End Sub

    ''' <summary>
    ''' The canvas's Items (its shapes) open in the collection editor; the drawing is drawn again.
    ''' The grid of another open designer is left to that designer.
    ''' </summary>
    Private Sub OnOpenShapesEditor(ByVal wfes As System.Windows.Forms.Design.IWindowsFormsEditorService, ByRef result As DialogResult)
        Dim gridForm As Form = If(TypeOf wfes Is Control, DirectCast(wfes, Control).FindForm(), Nothing)
        If TypeOf gridForm Is DrawingDesignerForm AndAlso gridForm IsNot Me Then Return
        ' The collection editor is shown modally over this form for the canvas. Its result goes
        ' back to the library through result.
        result = MIROVAN.DrawingLibrary.CollectionRunTimeEdit.ShowEditor(Me, CanvasCtl.Canvas, "Shapes", "Canvas Shapes", Size.Empty, GetType(MIROVAN.DrawingLibrary.ScreenCollectionEditor))
        ' The redraw runs whatever the editor returned, so any shapes added, removed or reordered
        ' show at once.
        CanvasCtl.Redraw(True)
    End Sub

    ''' <summary>
    ''' The Base64 text of a new Base64 image, asked for in the content window.
    ''' </summary>
    Private Shared Sub OnOpenBase64Form(ByRef content As String, ByRef result As DialogResult)
        ' Each open designer joins this event: the first asks, the others find the answer given.
        If result <> DialogResult.None Then Return
        ' Being Shared, this method has no Me to own the window, so ShowDialog is called without
        ' an owner.
        Using form As New InsertContentForm(content)
            form.Text = "Base64 Image"
            result = form.ShowDialog()
            ' Trim removes whitespace that a paste often brings around Base64 text. On any result
            ' other than OK, content keeps its old value.
            If result = DialogResult.OK Then content = form.Content.Text.Trim()
        End Using
    End Sub

    Private Sub DrawingDesignerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The EventSink events are shared, so every open designer adds its handlers here. For the
        ' Shared OnOpenBase64Form, that means one more copy of the same delegate per designer,
        ' which is why that method checks result before asking.
        AddHandler MIROVAN.DrawingLibrary.EventSink.OpenBase64Form, AddressOf OnOpenBase64Form
        AddHandler MIROVAN.DrawingLibrary.EventSink.OpenTextEditor, AddressOf OnOpenTextEditor
        AddHandler MIROVAN.DrawingLibrary.EventSink.OpenBase64Editor, AddressOf OnOpenBase64Editor
        AddHandler MIROVAN.DrawingLibrary.EventSink.OpenShapesEditor, AddressOf OnOpenShapesEditor
    End Sub

    Private Sub DrawingDesignerForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' AddressOf on the same methods of this instance builds equal delegates, so these lines
        ' remove exactly what Load added. Without them, the shared events would keep this closed
        ' form referenced and still call its handlers. For the Shared method, each closing
        ' designer removes one copy.
        RemoveHandler MIROVAN.DrawingLibrary.EventSink.OpenBase64Form, AddressOf OnOpenBase64Form
        RemoveHandler MIROVAN.DrawingLibrary.EventSink.OpenTextEditor, AddressOf OnOpenTextEditor
        RemoveHandler MIROVAN.DrawingLibrary.EventSink.OpenBase64Editor, AddressOf OnOpenBase64Editor
        RemoveHandler MIROVAN.DrawingLibrary.EventSink.OpenShapesEditor, AddressOf OnOpenShapesEditor
    End Sub

    ''' <summary>
    ''' Saves the drawing as an SVG file (the canvas's SVG output).
    ''' </summary>
    Private Sub mnuFileSaveSVG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveSVG.Click
        ' SVG export is separate from the drawing's own file. It neither changes m_filename nor
        ' marks the drawing saved.
        Using dialog As New SaveFileDialog With {.Filter = "SVG files (*.svg)|*.svg|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            ' WriteAllText writes the canvas's SVG string as UTF-8 without a byte order mark and
            ' replaces any existing file.
            IO.File.WriteAllText(dialog.FileName, CanvasCtl.GetSVGString())
        End Using
    End Sub

    Private Sub NavigateToUri(ByVal uri As System.Uri)

    End Sub

    Private Sub AssetsWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    Private Sub fileGetAssets_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub fileReloadAssets_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub fileExportContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub fileImportContents_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Public Sub ImportShape()

    End Sub

    Private Sub ImportShapeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ImportGroupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub AutoImportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CommentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub CommentOptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShowAnswerVariables()

    End Sub

    Private Sub RefreshComments()

    End Sub

    Private Sub SpellingOptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub BibliographyQueryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub BibliographyInsertToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub BibliographyManageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub UpdateBibliography()

    End Sub

    Private Sub PrincipalControlTab_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShapeTab_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShapeViewTab_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshTabs()

    End Sub

    Private Sub WebBrowserBack_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshWebBrowser()

    End Sub

    Private Sub AutoImportShapeView_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShapeImport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShapeImportShapeView_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub GroupImport_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub GroupImportShapeView_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshImports()

    End Sub

    Private Sub ToolboxItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshToolbox()

    End Sub

    Private Sub PrintView_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ShowXBrowserView(Optional ByVal sender As Object = Nothing)

    End Sub

    Private Sub MacroRecordStart_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MacroRecordStop_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MacroRecordPause_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub MacroPlay_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ExportOpenXml_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ImportOpenXml_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SpellCheck_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub

    Private Sub Print_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub RefreshPrintPreview()

    End Sub

End Class
