Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.ContentEditor
Imports MIROVAN.IndigoDQM

''' <summary>
''' The content editor's dialogs (insert content, insert field, character map, image properties,
''' text comparer) and IndigoDQM's Tools > HTML Editor and RTF Editor windows.
''' </summary>
Public Class ContentEditorDialogsTests
    Inherits LicensedTest

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        ' The search goes through all nested children. It fails if no control has that name or if
        ' the first match is not a T.
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ' Runs the action while closing each message box it shows; gives back the text of each.
    Friend Shared Function MessagesShownBy(ByVal action As Action) As List(Of String)
        ' A timer ticking every 100 ms checks for message boxes. It can only tick while the action
        ' pumps messages, as a modal box does. The timer is disposed when the action returns, so
        ' boxes shown afterwards are not collected.
        Dim seen As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' The list is copied first because closing a form removes it from OpenForms.
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.GetType().Name.Contains("MessageBox") Then
                            Dim text As String = f.Text
                            ' Every string field of the box is appended, so the body text ends up
                            ' in the result without knowing its field name. Callers then check
                            ' with Contains rather than Equal.
                            For Each field As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                                If field.FieldType Is GetType(String) Then text &= "|" & CStr(field.GetValue(f))
                            Next
                            seen.Add(text)
                            f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    Private Shared Function ToolsMenuItem(ByVal main As Form, ByVal name As String) As ToolStripItem
        ' Both the Tools menu and its item are looked up by their Name key, not by their displayed
        ' text.
        Dim tools = DirectCast(main.MainMenuStrip.Items("ToolsMenu"), ToolStripMenuItem)
        Return tools.DropDownItems(name)
    End Function

    <Fact>
    Public Sub InsertContent_ShowsItsDefaultTextAndKeepsWhatWasTyped()
        ' The text given to the constructor is what the Content box shows on opening.
        Using dialog As New InsertContentForm("Default body")
            dialog.Show()
            Dim content = Find(Of RichTextBox)(dialog, "Content")
            Assert.Equal("Default body", content.Text)

            ' Typing replaces the text, which the window selects whole when it is activated.
            content.SelectAll()
            content.SelectedText = "Typed text"
            ' After OK the form is hidden but not yet disposed, so the typed text can still be
            ' read from it, as a caller would.
            Find(Of Button)(dialog, "btnOK").PerformClick()

            Assert.False(dialog.Visible)
            Assert.Equal("Typed text", content.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InsertField_ListsTheFieldsAndGivesBackThePickedOne()
        Using dialog As New InsertFieldForm()
            ' Fields and FieldType are set before LoadData, which builds the list from them.
            dialog.Fields = New Object() {"Customer", "Amount", "Date"}
            dialog.FieldType = InsertFieldForm.FieldTypes.Field
            dialog.Show()
            dialog.LoadData()
            Dim list = Find(Of MIROVAN.EnhControls.EnhListView)(dialog, "lsvItems")

            ' The names are sorted before comparing, so the test does not depend on the order the
            ' list shows them in.
            Assert.Equal({"Amount", "Customer", "Date"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray())

            list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Amount").Selected = True
            dialog.Hide()

            ' SelectedField is read after the dialog is hidden, as a caller would read it after
            ' the dialog closes.
            Assert.Equal("Amount", dialog.SelectedField)
        End Using
    End Sub

    <Fact>
    Public Sub InsertField_ReloadingReplacesTheListAndNoPickGivesNothingBack()
        Using dialog As New InsertFieldForm()
            dialog.Fields = New Object() {"One", "Two"}
            dialog.FieldType = InsertFieldForm.FieldTypes.Expression
            dialog.Show()
            dialog.LoadData()
            dialog.Fields = New Object() {"Three"}
            ' The second load shows only "Three", so loading replaces the earlier items rather
            ' than appending to them.
            dialog.LoadData()
            Dim list = Find(Of MIROVAN.EnhControls.EnhListView)(dialog, "lsvItems")

            Assert.Equal({"Three"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            dialog.Hide()
            ' With no item selected, SelectedField is Nothing.
            Assert.Null(dialog.SelectedField)
        End Using
    End Sub

    <Fact>
    Public Sub CharacterMap_PickingAGlyphShowsItAndItsCodesAndInsertGivesItBack()
        Using dialog As New CharacterMapForm()
            dialog.Show()
            Dim grid = Find(Of DataGridView)(dialog, "CharGrid")
            ' The first visible character is "!" (U+0021); the fourth is "$" (U+0024).
            grid.CurrentCell = grid(3, 0)
            grid.ClearSelection()
            grid(3, 0).Selected = True

            Assert.Equal("$", Find(Of Label)(dialog, "lblChar").Text)
            Assert.Equal("36", Find(Of TextBox)(dialog, "txtDec").Text)
            Assert.Equal("24", Find(Of TextBox)(dialog, "txtHex").Text)
            ' The codes of "$" worked out: decimal 36, hex 2*16+4 = 0x24, octal 4*8+4 = 44.
            Assert.Equal("44", Find(Of TextBox)(dialog, "txtOct").Text)

            Find(Of Button)(dialog, "btnInsert").PerformClick()

            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            ' Insert gives the character back wrapped in markup that ends in a closing span.
            Assert.EndsWith("'"">$</span>", dialog.SelectedChars)
        End Using
    End Sub

    <Fact>
    Public Sub CharacterMap_MovingTheSizeBarRebuildsTheGridOnce()
        Using dialog As New CharacterMapForm()
            dialog.Show()
            Dim grid = Find(Of DataGridView)(dialog, "CharGrid")
            Dim columns As Integer = grid.ColumnCount
            Dim bar = Find(Of ScrollBar)(dialog, "sBar1")
            ' Assigning Value does not raise Scroll, so OnScroll is invoked by reflection with a
            ' ThumbPosition event at the same value.
            bar.Value = 30
            GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 30)})

            ' The grid keeps its column count and ends with a single row. The column width follows
            ' the bar: a value of 30 gives columns 31 wide.
            Assert.Equal({columns, 1}, {grid.ColumnCount, grid.RowCount})
            Assert.Equal(31, grid.Columns(0).Width)
        End Using
    End Sub

    <Fact>
    Public Sub CharacterMap_ClickingGlyphsCollectsThemAndClearEmptiesTheCollection()
        Using dialog As New CharacterMapForm()
            dialog.Show()
            Dim grid = Find(Of DataGridView)(dialog, "CharGrid")
            ' Control's protected OnClick is fetched once and invoked on the grid after each
            ' selection, raising Click as a mouse click would.
            Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
            For Each column As Integer In {0, 1}
                grid.CurrentCell = grid(column, 0)
                grid.ClearSelection()
                grid(column, 0).Selected = True
                click.Invoke(grid, {EventArgs.Empty})
            Next

            ' Columns 0 and 1 of the first row hold U+0021 and U+0022, so the collection is "!"
            ' followed by a double quote.
            Assert.Equal("!""", dialog.SelectedChars)
            Assert.Equal("!""", Find(Of RichTextBox)(dialog, "txtChars").Text)

            Find(Of Button)(dialog, "cmdClear").PerformClick()
            Assert.Equal("", dialog.SelectedChars)
        End Using
    End Sub

    <Fact>
    Public Sub ImageProperties_RefreshPreviewsTheImageFittedToTheBox()
        ' The 2000x1500 bitmap is larger than the preview box and the 8x6 one is smaller, so each
        ' takes a different size mode.
        Using dialog As New ImagePropertiesForm(), large As New Bitmap(2000, 1500), small As New Bitmap(8, 6)
            dialog.Show()
            Dim preview = Find(Of PictureBox)(dialog, "ImagePreview")

            dialog.Image = large
            Find(Of Button)(dialog, "btnRefresh").PerformClick()
            ' Refresh shows the very Bitmap instance that was assigned, not a copy.
            Assert.Same(large, preview.Image)
            Assert.Equal(PictureBoxSizeMode.Zoom, preview.SizeMode)

            dialog.Image = small
            Find(Of Button)(dialog, "btnRefresh").PerformClick()
            Assert.Same(small, preview.Image)
            Assert.Equal(PictureBoxSizeMode.CenterImage, preview.SizeMode)
        End Using
    End Sub

    <Fact>
    Public Sub TextComparer_ComparesTheChosenFilesAndShowsTheDifferences()
        ' GetTempFileName creates each file, and the Finally block deletes both whatever the
        ' outcome.
        Dim file1 As String = Path.GetTempFileName()
        Dim file2 As String = Path.GetTempFileName()
        Try
            File.WriteAllLines(file1, {"alpha", "beta", "gamma"})
            File.WriteAllLines(file2, {"alpha", "delta", "gamma"})
            Using dialog As New TextComparerFilesForm()
                dialog.Show()
                Find(Of TextBox)(dialog, "txtFile1").Text = file1
                Find(Of TextBox)(dialog, "txtFile2").Text = file2
                Dim shown = MessagesShownBy(Sub() Find(Of Button)(dialog, "btnCompare").PerformClick())

                Assert.Single(shown)
                ' Unchanged lines start with two spaces, "- " marks a line only in the first file
                ' and "+ " a line only in the second.
                Assert.Contains("  alpha" & vbCrLf & "- beta" & vbCrLf & "+ delta" & vbCrLf & "  gamma", shown(0))
            End Using
        Finally
            File.Delete(file1)
            File.Delete(file2)
        End Try
    End Sub

    <Fact>
    Public Sub TextComparer_AMissingFileIsToldAndNothingIsCompared()
        Dim file1 As String = Path.GetTempFileName()
        Try
            Using dialog As New TextComparerFilesForm()
                dialog.Show()
                Find(Of TextBox)(dialog, "txtFile1").Text = file1
                ' The second path names a file that does not exist, so the compare stops with a
                ' single message.
                Find(Of TextBox)(dialog, "txtFile2").Text = file1 & ".missing"
                Dim shown = MessagesShownBy(Sub() Find(Of Button)(dialog, "btnCompare").PerformClick())

                Assert.Single(shown)
                Assert.Contains("Compare 2 does not exist", shown(0))
                Assert.NotEqual(DialogResult.OK, dialog.DialogResult)
            End Using
        Finally
            File.Delete(file1)
        End Try
    End Sub

    <Fact>
    Public Sub RTFEditor_OpensFromTheToolsMenuAndOpensAndSavesAFile()
        ' A GUID in "N" format (32 hex digits, no hyphens) gives each run its own file name in the
        ' temp folder.
        Dim rtfFile As String = Path.Combine(Path.GetTempPath(), "contenteditor-" & Guid.NewGuid().ToString("N") & ".rtf")
        AppUI.ShowDataAdmin()
        Dim main As Form = AppUI.ReportingDataView
        Try
            ToolsMenuItem(main, "ToolsRtfEditorMenu").PerformClick()
            ' OpenForms is indexed by Form.Name, so the editor window is found by its name.
            Dim editorForm As Form = Application.OpenForms("RTFEditorForm")
            Assert.NotNull(editorForm)
            Assert.IsType(Of MIROVAN.EnhControls.RichTextEditor)(editorForm.Controls("Editor"))
            editorForm.Close()

            Using source As New RichTextBox()
                source.Text = "First line" & vbLf & "Second line"
                ' RichTextBox.SaveFile writes RTF, giving the editor a real RTF file to open.
                source.SaveFile(rtfFile)
            End Using
            AppUI.ShowRTFEditor(OpenFile:=rtfFile)
            editorForm = Application.OpenForms("RTFEditorForm")
            Dim editor = DirectCast(editorForm.Controls("Editor"), MIROVAN.EnhControls.RichTextEditor)
            ' Mono's RTF reader ends the text with the last paragraph mark.
            Assert.Equal("First line" & vbLf & "Second line", editor.Text.TrimEnd(ChrW(10)))
            ' A freshly opened file starts out not dirty.
            Assert.False(editor.IsDirty)

            editor.Text = editor.Text.TrimEnd(ChrW(10)) & vbLf & "Third line"
            Dim fileMenu = DirectCast(editorForm.MainMenuStrip.Items("FileMenu"), ToolStripMenuItem)
            ' Save writes back to the file that was opened, which the check below reloads.
            fileMenu.DropDownItems("FileSaveMenu").PerformClick()
            editorForm.Close()

            Using check As New RichTextBox()
                check.LoadFile(rtfFile)
                Assert.Equal("First line" & vbLf & "Second line" & vbLf & "Third line", check.Text.TrimEnd(ChrW(10)))
            End Using
        Finally
            main.Close()
            File.Delete(rtfFile)
        End Try
    End Sub

    <Fact>
    Public Sub RTFEditor_LoadFileFillsTheEditorFromAPlainTextFile()
        Dim txtFile As String = Path.Combine(Path.GetTempPath(), "contenteditor-" & Guid.NewGuid().ToString("N") & ".txt")
        Try
            ' Braces and a backslash are special in RTF. Expecting them back literally shows that
            ' LoadFile reads the file as plain text.
            File.WriteAllText(txtFile, "plain {text} \ here")
            AppUI.ShowRTFEditor(LoadFile:=txtFile)
            Dim editorForm As Form = Application.OpenForms("RTFEditorForm")
            Try
                Assert.Equal("plain {text} \ here", editorForm.Controls("Editor").Text)
                Assert.Equal("RTF Editor", editorForm.Text)
            Finally
                ' The inner Finally closes the editor even when an assert fails, before the outer
                ' one deletes the file.
                editorForm.Close()
            End Try
        Finally
            File.Delete(txtFile)
        End Try
    End Sub

    <Fact>
    Public Sub HTMLEditor_OpensFromTheToolsMenuHostingTheHtmlEditorOnce()
        AppUI.ShowDataAdmin()
        Dim main As Form = AppUI.ReportingDataView
        Try
            ToolsMenuItem(main, "ToolsHtmlEditorMenu").PerformClick()
            Dim editorForm As Form = Application.OpenForms("HTMLEditorForm")
            Assert.NotNull(editorForm)
            Assert.IsType(Of HTMLEditorBase)(editorForm.Controls("Editor"))
            Dim fileMenu = DirectCast(editorForm.MainMenuStrip.Items("FileMenu"), ToolStripMenuItem)
            Assert.NotNull(fileMenu.DropDownItems("FileOpenMenu"))
            ' No browser engine under Mono: no document, so nothing to save.
            fileMenu.ShowDropDown()
            Assert.False(fileMenu.DropDownItems("FileSaveMenu").Enabled)
            fileMenu.HideDropDown()

            ToolsMenuItem(main, "ToolsHtmlEditorMenu").PerformClick()
            ' Clicking the menu item a second time reuses the open editor, so only one window with
            ' that name exists.
            Assert.Equal(1, Application.OpenForms.Cast(Of Form)().Count(Function(f) f.Name = "HTMLEditorForm"))
            editorForm.Close()
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The report manager's Tools > Shape Designer opens the drawing designer over 001's canvas: a
    ''' rectangle dragged with its tool is drawn on the canvas, File > Save writes the drawing, and a
    ''' designer opened again reads it back with File > Open.
    ''' </summary>
    <Fact>
    Public Sub DrawingDesigner_DrawsAShapeSavesAndReopensTheDrawing()
        Dim drawingFile As String = Path.Combine(Path.GetTempPath(), "contenteditor-" & Guid.NewGuid().ToString("N") & ".drw")
        ' Control's protected mouse handlers are fetched by name, so a drag can be played on the
        ' canvas without real input.
        Dim onMouse = Function(name As String) GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            Try
                manager.ToolsItemDrawingDesigner.PerformClick()
                Dim designer As Form = Application.OpenForms("DrawingDesignerForm")
                Dim canvas = Find(Of MIROVAN.DrawingLibrary.CanvasCtl)(designer, "CanvasCtl")
                DirectCast(designer.Controls("GraphicsToolStrip"), ToolStrip).Items("RectBtn").PerformClick()
                ' Pressing at (20,30) and releasing at (140,110) defines a rectangle 120 wide and
                ' 80 high, the one expected after reopening.
                onMouse("OnMouseDown").Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, 20, 30, 0)})
                onMouse("OnMouseUp").Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, 140, 110, 0)})
                Assert.IsType(Of MIROVAN.DrawingLibrary.Rect)(canvas.Canvas.Shapes(0))
                Using drawn As New Bitmap(canvas.Width, canvas.Height)
                    ' The canvas is drawn at offset 0,0 and scale 1 into a transparent bitmap.
                    canvas.Canvas.Draw(Graphics.FromImage(drawn), 0, 0, 1)
                    ' Pixel (20,45) lies on the left edge and is painted, while (80,70) lies
                    ' inside the rectangle and stays transparent, so the shape is drawn as an
                    ' outline.
                    Assert.NotEqual(0, drawn.GetPixel(20, 45).A)
                    Assert.Equal(0, drawn.GetPixel(80, 70).A)
                End Using

                ' The same path is given before Save here and before Open below, and the Exists
                ' check and the final delete use it as well.
                AnswerFileDialog(drawingFile)
                DirectCast(designer.MainMenuStrip.Items("mnuFile"), ToolStripMenuItem).DropDownItems("mnuFileSave").PerformClick()
                designer.Close()
                Assert.True(File.Exists(drawingFile))

                manager.ToolsItemDrawingDesigner.PerformClick()
                designer = Application.OpenForms("DrawingDesignerForm")
                AnswerFileDialog(drawingFile)
                DirectCast(designer.MainMenuStrip.Items("mnuFile"), ToolStripMenuItem).DropDownItems("mnuFileOpen").PerformClick()
                ' The shapes are read from the newly opened designer's canvas, so they can only
                ' have come from the saved file.
                Dim shapes = Find(Of MIROVAN.DrawingLibrary.CanvasCtl)(designer, "CanvasCtl").Canvas.Shapes
                Assert.Equal(1, shapes.Count)
                Assert.Equal(New Rectangle(20, 30, 120, 80), New Rectangle(shapes(0).PosX, shapes(0).PosY, shapes(0).Width, shapes(0).Height))
                designer.Close()
            Finally
                File.Delete(drawingFile)
            End Try
        End Using
    End Sub

End Class
