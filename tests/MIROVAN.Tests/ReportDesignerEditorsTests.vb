Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Linq
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

''' <summary>
''' Drives the report designer, chart designer, drawing designer, fragment library and their dialogs
''' through their own menus and buttons, and answers the modal dialogs those clicks open with
''' Windows Forms timers that poll Application.OpenForms; the tests close the forms they opened in
''' Finally or Using blocks so a later test starts from a newly opened designer.
''' </summary>
Public Class ReportDesignerEditorsTests
    Inherits LicensedTest

    ''' <summary>
    ''' Opens the designer as the tray's Rule Builder item does (AppUI.ShowReportDesigner).
    ''' </summary>
    Private Shared Function OpenDesigner() As ReportDesignerForm
        ' Drops a reference to a management tools form that an earlier test already disposed,
        ' since a disposed form can't be shown again.
        If AppUI.ReportManagementTools IsNot Nothing AndAlso AppUI.ReportManagementTools.IsDisposed Then AppUI.ReportManagementTools = Nothing
        AppUI.ShowReportDesigner()
        ' ShowReportDesigner stores the form it shows in AppUI.ReportDesigner, so that shared
        ' field is what the test gets back.
        Return AppUI.ReportDesigner
    End Function

    ''' <summary>
    ''' Closes and disposes the shared designer, and does nothing when none was opened or it is
    ''' already disposed, so it can run in a Finally block after any failure.
    ''' </summary>
    Private Shared Sub CloseDesigner()
        If AppUI.ReportDesigner IsNot Nothing AndAlso Not AppUI.ReportDesigner.IsDisposed Then
            AppUI.ReportDesigner.Close()
            AppUI.ReportDesigner.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Goes through TypeDescriptor rather than reflection so it sees the same property descriptors
    ''' the grid lists; the name match is case-sensitive, and Nothing comes back when the selected
    ''' item has no such property.
    ''' </summary>
    Private Shared Function GridProperty(ByVal designer As ReportDesignerForm, ByVal name As String) As PropertyDescriptor
        Return TypeDescriptor.GetProperties(designer.ItemProperties.SelectedObject).Find(name, False)
    End Function

    ''' <summary>
    ''' Sets a value in the item grid as a user's edit does: the grid commits it to the property and
    ''' raises its PropertyValueChanged.
    ''' </summary>
    Private Shared Sub SetGridValue(ByVal designer As ReportDesignerForm, ByVal name As String, ByVal value As Object)
        ' The grid's selected object is the item the designer put there when the node was chosen
        ' or created; the edit goes to it directly.
        Dim item As Object = designer.ItemProperties.SelectedObject
        Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(name, False)
        ' The old value is read before the write so the raised event carries it as OldValue, as a
        ' real grid edit does.
        Dim oldValue As Object = prop.GetValue(item)
        prop.SetValue(item, value)
        ' OnPropertyValueChanged is protected, so it is invoked by reflection to raise
        ' PropertyValueChanged and reach the designer's handler; the GridItem passed is whichever
        ' one the grid has selected, not necessarily the property just set.
        GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(designer.ItemProperties, New Object() {New PropertyValueChangedEventArgs(designer.ItemProperties.SelectedGridItem, oldValue)})
    End Sub

    ''' <summary>
    ''' A new paragraph and a new data table show their engine properties in the item grid (with
    ''' the engine's defaults and types); setting Content, TableName and a Boolean there writes them
    ''' into the report XML, and the build uses them.
    ''' </summary>
    <Fact>
    Public Sub ItemGrid_ShowsAndSetsEachItemTypesProperties()
        ' A GUID in the temp file name keeps parallel or repeated runs from sharing a data file.
        Dim data As String = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N") & ".xml")
        ' Two Orders rows with Amounts 10 and 20; the build output is later checked for the 20.
        File.WriteAllText(data, "<Sales><Orders><Id>1</Id><Amount>10</Amount></Orders><Orders><Id>2</Id><Amount>20</Amount></Orders></Sales>")
        Dim designer = OpenDesigner()
        Try
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name></ReportSection></ReportSections></Reporting>")
            ' The second child of the tree's root is the only section, S, so new items are added
            ' under it.
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1)
            designer.NewReportParagraphToolStripMenuItem.PerformClick()
            ' The new paragraph is now the grid's selected object, and its Content starts out
            ' unset.
            Assert.Null(GridProperty(designer, "Content").GetValue(designer.ItemProperties.SelectedObject))
            SetGridValue(designer, "Content", "Quarterly sales")
            ' The grid edit reaches the report XML text straight away, with no save step.
            Assert.Contains("<Content>Quarterly sales</Content>", designer.XmlReport.Text)

            ' Adding the paragraph moved the selection to it, so the section is chosen again
            ' before the data table is added under it.
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1)
            designer.NewReportDataTableToolStripMenuItem.PerformClick()
            Dim hidden = GridProperty(designer, "Hidden")
            ' Hidden is offered with the engine's Boolean type and its default False, not as a
            ' string.
            Assert.Equal(GetType(Boolean), hidden.PropertyType)
            Assert.Equal(False, hidden.GetValue(designer.ItemProperties.SelectedObject))
            ' OutputType is an enum, so the grid gives it a drop-down of its values.
            Assert.True(GridProperty(designer, "OutputType").PropertyType.IsEnum)
            SetGridValue(designer, "TableName", "Orders")
            SetGridValue(designer, "Hidden", True)
            Assert.Contains("<TableName>Orders</TableName>", designer.XmlReport.Text)
            ' The Boolean is written in its .NET text form, True.
            Assert.Contains("<Hidden>True</Hidden>", designer.XmlReport.Text)
            ' Reading Hidden back from the grid after the write shows the item and the XML hold
            ' the same value.
            Assert.Equal(True, GridProperty(designer, "Hidden").GetValue(designer.ItemProperties.SelectedObject))
            ' Hidden goes back to False before the build, whose output is then checked for the
            ' table's Amount value 20.
            SetGridValue(designer, "Hidden", False)

            ' The build reads the Orders table from this data file, matched by the TableName set
            ' above.
            designer.OpenDataSource(data)
            designer.mnuBuildRun.PerformClick()
            ' ReportText is the HTML the viewer shows after Build > Run.
            Dim html As String = designer.DRSReportViewer.ReportText
            Assert.Contains("Quarterly sales", html)
            Assert.Contains("20", html)
        Finally
            ' Runs even when an assertion fails, so the designer and the temp file never outlive
            ' the test.
            CloseDesigner()
            File.Delete(data)
        End Try
    End Sub

    ''' <summary>
    ''' Once a visible window of the type name opens (a dialog the next call shows), runs handle on it.
    ''' </summary>
    Private Shared Function OnWindow(ByVal typeName As String, ByVal handle As Action(Of Form)) As Timer
        ' A Windows Forms timer ticks on the UI thread, so it can only fire while a message loop
        ' runs, such as the modal loop of the dialog the caller's next click opens; it checks
        ' every 100 ms.
        Dim poll As New Timer() With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  For Each f As Form In Application.OpenForms
                                      ' Matches on the short type name and on Visible, so a form
                                      ' that is built but not yet shown is passed over until a
                                      ' later tick.
                                      If f.GetType().Name = typeName AndAlso f.Visible Then
                                          ' Stopped before handle runs, because handle's own
                                          ' clicks pump messages and a still-running timer would
                                          ' fire again on the same window.
                                          poll.Stop()
                                          handle(f)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        poll.Start()
        ' The caller holds the timer in a Using block; disposing it stops it, so a window that
        ' never opens leaves no timer running.
        Return poll
    End Function

    ''' <summary>
    ''' Edit > Move to Folder on a chosen constant opens the item folder move window over the
    ''' report's constant folders; the folder picked there is written as the constant's FolderGUID.
    ''' A paragraph, or a rule with no rule folder, is not moved.
    ''' </summary>
    <Fact>
    Public Sub MoveToFolder_MovesTheChosenItemIntoThePickedFolder()
        Dim designer = OpenDesigner()
        Try
            ' Two Constants folders and one Queries folder, but no Rules folder; the section holds
            ' a constant, a condition and a paragraph, in that tree order.
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportFolders>" &
                             "<ReportItemFolder><ItemKey>f-rates</ItemKey><Name>Rates</Name><FolderType>Constants</FolderType></ReportItemFolder>" &
                             "<ReportItemFolder><ItemKey>f-totals</ItemKey><Name>Totals</Name><FolderType>Constants</FolderType></ReportItemFolder>" &
                             "<ReportItemFolder><ItemKey>f-q</ItemKey><Name>Lookups</Name><FolderType>Queries</FolderType></ReportItemFolder></ReportFolders>" &
                             "<ReportSections><ReportSection><Name>S</Name><ReportItems><ReportConstant><Name>VAT</Name></ReportConstant><ReportCondition><Name>Big</Name></ReportCondition><ReportParagraph><Name>P</Name></ReportParagraph></ReportItems></ReportSection></ReportSections></Reporting>")
            ' The section node is found by its text, ReportSection: S, rather than by position.
            Dim section As TreeNode = designer.trvReport.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "ReportSection: S")
            ' The paragraph, third item, can't be moved, so the designer only reports it in the
            ' status bar and opens no window.
            designer.trvReport.SelectedNode = section.Nodes(2)
            designer.mnuEditMoveToolStripMenuItem.PerformClick()
            Assert.StartsWith("Select a constant, query or rule", designer.ToolStripStatus.Text)
            ' The condition, second item, is a rule; the context menu's Move is refused because
            ' the report has no rules folder.
            designer.trvReport.SelectedNode = section.Nodes(1)
            designer.MoveTreeContextMenu.PerformClick()
            Assert.StartsWith("The report has no rules folder", designer.ToolStripStatus.Text)

            ' Filled in by the dialog handler with the folder names the move window lists.
            Dim listed As String = Nothing
            ' While the move window is open, the handler records its top-level folders, picks the
            ' second one (Totals) and confirms with OK.
            Using OnWindow("ReportItemFolderMove", Sub(f)
                                                       Dim move = CType(f, ReportItemFolderMove)
                                                       listed = String.Join(",", move.FolderSelect1.FolderTree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                                       move.FolderSelect1.FolderTree.SelectedNode = move.FolderSelect1.FolderTree.Nodes(1)
                                                       move.cmdOK.PerformClick()
                                                   End Sub)
                ' The constant, first item, opens the modal move window, which the timer above
                ' answers.
                designer.trvReport.SelectedNode = section.Nodes(0)
                designer.mnuEditMoveToolStripMenuItem.PerformClick()
            End Using
            ' Only the two Constants folders are offered for a constant, in report order; the
            ' Queries folder Lookups is left out.
            Assert.Equal("Rates,Totals", listed)
            Dim saved As New Xml.XmlDocument()
            ' The XML is parsed so the FolderGUID check does not depend on element order or
            ' formatting.
            saved.LoadXml(designer.XmlReport.Text)
            ' The picked folder's ItemKey, f-totals, is what gets written as the constant's
            ' FolderGUID.
            Assert.Equal("f-totals", saved.SelectSingleNode("//ReportConstant/FolderGUID").InnerText)
            Assert.Equal("Moved to folder Totals.", designer.ToolStripStatus.Text)
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' The report folder move window shows its Move and Cancel buttons, so a move can be confirmed.
    ''' </summary>
    <Fact>
    Public Sub ReportFolderMove_ShowsItsMoveAndCancelButtons()
        ' The move window is made and shown on its own, without a designer.
        Using move As New ReportFolderMove()
            move.Show()
            ' FindForm returning the window shows each button sits in its control tree and not on
            ' some other container.
            Assert.Same(move, move.cmdOK.FindForm())
            Assert.Same(move, move.cmdCancel.FindForm())
            ' A button can be Visible but zero wide; both are checked so it can really be seen and
            ' clicked.
            Assert.True(move.cmdOK.Visible AndAlso move.cmdOK.Width > 0)
            Assert.Equal("Move", move.cmdOK.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Build log > Details on a chosen entry shows that entry in the details window; Down and Up
    ''' move it through the log, Copy adds a copy, and at the first entry Up is off.
    ''' </summary>
    <Fact>
    Public Sub BuildLogDetails_ShowsTheChosenEntryAndMovesAndCopiesIt()
        Dim designer = OpenDesigner()
        Try
            ' The data table names a table, drd_absent, while no data source is open, so the build
            ' has log entries to show.
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportDataTable><Name>T</Name><TableName>drd_absent</TableName></ReportDataTable></ReportItems></ReportSection></ReportSections></Reporting>")
            designer.mnuBuildRun.PerformClick()
            designer.ShowBuildLogToolStripMenuItem.PerformClick()
            ' Last picks the most recently opened log form, should an earlier one still be open.
            Dim log As ReportBuildLogForm = Application.OpenForms.OfType(Of ReportBuildLogForm)().Last()
            ' The log's first DataTable holds the rows the list view shows; at least two are
            ' needed so the chosen entry can move up.
            Dim rows = log.ReportDataSet.Tables(0)
            Assert.True(rows.Rows.Count >= 2)
            ' The second entry is chosen so there is a row above it to move to.
            log.lsvBuildLog.Items(1).Selected = True
            log.DetailsToolStripMenuItem.PerformClick()
            Dim details As ReportBuildLogDetailsForm = log.rptInfoForm
            Dim chosen = rows.Rows(1)
            Assert.Equal(chosen("Name").ToString(), details.txtName.Text)
            Assert.Equal(chosen("Details").ToString(), details.txtDetails.Text)
            Assert.Equal(chosen("GUID").ToString(), details.txtGUID.Text)
            Assert.Equal(chosen("Status").ToString(), details.txtStatus.Text)
            ' Only a non-empty date is required, since the stamp's text form depends on the row's
            ' time and the culture.
            Assert.NotEqual("", details.txtDateStamp.Text)

            ' A snapshot of every column joined with "|", used to find the same entry after it
            ' moves; e.g. an entry at index 1 must read the same at index 0 after Up.
            Dim entry As String = String.Join("|", chosen.ItemArray)
            ' Up swaps the entry with the row above; the details window keeps showing the same
            ' entry.
            details.cmdUp.PerformClick()
            Assert.Equal(entry, String.Join("|", rows.Rows(0).ItemArray))
            Assert.Equal(chosen("Details").ToString(), details.txtDetails.Text)
            ' At index 0 there is no row above, so Up is turned off.
            Assert.False(details.cmdUp.Enabled)
            ' Down brings the entry back to index 1, and Up is on again.
            details.cmdDown.PerformClick()
            Assert.Equal(entry, String.Join("|", rows.Rows(1).ItemArray))
            Assert.True(details.cmdUp.Enabled)
            Dim count As Integer = rows.Rows.Count
            ' Copy appends the copy at the end, so with count rows before it lands at index count.
            details.cmdCopy.PerformClick()
            Assert.Equal(count + 1, rows.Rows.Count)
            Assert.Equal(details.txtName.Text, rows.Rows(count)("Name").ToString())
            ' Both windows are closed here so the designer's Finally only has the designer left to
            ' close.
            details.Close()
            log.Close()
        Finally
            CloseDesigner()
        End Try
    End Sub

    ''' <summary>
    ''' The drawing designer (report manager Tools > Shape Designer) has the text, image, gauge,
    ''' barcode, block bar and clock tools: each draws its shape where it is dragged (the text tool
    ''' asks for its text); Select All, Delete and one Undo bring back all the shapes deleted
    ''' together; File > Save as SVG writes the canvas's SVG.
    ''' </summary>
    <Fact>
    Public Sub DrawingDesigner_NewToolsDrawTheirShapesAndUndoRestoresAllDeleted()
        ' The SVG goes to a unique temp file; File.Delete in Finally does not fail if it was never
        ' written.
        Dim svgFile As String = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N") & ".svg")
        ' OnMouseDown and OnMouseUp are protected on Control, so they are fetched by reflection;
        ' invoking them on the canvas runs its overrides, just as real mouse input would.
        Dim onMouse = Function(name As String) GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            Try
                ' The drawing designer form is then looked up by its Name in OpenForms.
                manager.ToolsItemDrawingDesigner.PerformClick()
                Dim designer As Form = Application.OpenForms("DrawingDesignerForm")
                ' Controls.Find searches the whole control tree, since the canvas sits inside
                ' containers.
                Dim canvas = DirectCast(designer.Controls.Find("CanvasCtl", True)(0), MIROVAN.DrawingLibrary.CanvasCtl)
                Dim tools = DirectCast(designer.Controls("GraphicsToolStrip"), ToolStrip)
                ' Picks a tool, then presses at (x, 20) and releases at (x + 60, 80), a 60 by 60
                ' drag; with x at 10, 80, 150, 220 and 290 the shapes cover 10–70, 80–140,
                ' 150–210, 220–280 and 290–350 and never overlap.
                Dim drag = Sub(tool As ToolStripItem, x As Integer)
                               tool.PerformClick()
                               onMouse("OnMouseDown").Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, x, 20, 0)})
                               onMouse("OnMouseUp").Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, x + 60, 80, 0)})
                           End Sub
                drag(tools.Items("GaugeBtn"), 10)
                drag(tools.Items("BarcodeBtn"), 80)
                drag(tools.Items("BlockBarBtn"), 150)
                drag(tools.Items("ClockBtn"), 220)
                ' The text tool asks for its text in a content window; the timer types the text
                ' and presses OK while it is open.
                Using OnWindow("InsertContentForm", Sub(f)
                                                        DirectCast(f, MIROVAN.ContentEditor.InsertContentForm).Content.Text = "Hello canvas"
                                                        DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                    End Sub)
                    ' The simple text tool sits in the text drop-down's items, not on the strip
                    ' itself.
                    drag(DirectCast(tools.Items("textMnu"), ToolStripDropDownButton).DropDownItems("SimpleTextBtn"), 290)
                End Using
                Dim shapes = canvas.Canvas.Shapes
                ' The shapes list keeps drawing order, so the type names come in the order the
                ' tools were used.
                Assert.Equal({"Gauge", "Barcode", "BlockBar", "Clock", "TextBox"}, shapes.Cast(Of Object).Select(Function(s) s.GetType().Name).ToArray())
                ' The fifth shape is the text box, holding the text typed into the content window.
                Assert.Equal("Hello canvas", CType(shapes(4), MIROVAN.DrawingLibrary.TextBox).Text)

                Dim edit = DirectCast(designer.MainMenuStrip.Items("mnuEdit"), ToolStripMenuItem)
                ' Select All then Delete removes all five shapes in one delete.
                edit.DropDownItems("mnuEditSelectAll").PerformClick()
                edit.DropDownItems("mnuEditDelete").PerformClick()
                Assert.Equal(0, shapes.Count)
                ' One Undo brings back all five, because they were deleted together; Redo deletes
                ' all five again.
                edit.DropDownItems("mnuEditUndo").PerformClick()
                Assert.Equal(5, shapes.Count)
                edit.DropDownItems("mnuEditRedo").PerformClick()
                Assert.Equal(0, shapes.Count)
                ' The last Undo leaves the five shapes on the canvas so the saved SVG has content.
                edit.DropDownItems("mnuEditUndo").PerformClick()

                ' The answer is set up before the click because the save dialog is modal and the
                ' click does not return until the dialog closes.
                AnswerSaveDialog(svgFile)
                DirectCast(designer.MainMenuStrip.Items("mnuFile"), ToolStripMenuItem).DropDownItems("mnuFileSaveSVG").PerformClick()
                Assert.Contains("<svg", File.ReadAllText(svgFile))
                ' A <path element shows the shapes were drawn into the SVG, not only an empty
                ' canvas.
                Assert.Contains("<path", File.ReadAllText(svgFile))
                designer.Close()
            Finally
                File.Delete(svgFile)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The designer's item editors: New Report Item > Calendar adds a calendar whose date is picked
    ''' in the date editor; Tools > Text Editor edits a paragraph's content (a section is refused);
    ''' Edit Report Item on a data table picks its table from the open data; the build uses them.
    ''' </summary>
    <Fact>
    Public Sub ItemEditors_EditTheChosenItemsValues()
        Dim data As String = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N") & ".xml")
        ' The Regions table's value North-77 is later looked for in the build output.
        File.WriteAllText(data, "<Sales><Orders><Id>1</Id><Amount>10</Amount></Orders><Regions><Name>North-77</Name></Regions></Sales>")
        Dim designer = OpenDesigner()
        Try
            ' One section holding a paragraph, a data table with no table name and an image, in
            ' that tree order.
            designer.NewFile("<Reporting><Report><Name>R</Name></Report><ReportSections><ReportSection><Name>S</Name><ReportItems><ReportParagraph><Name>P</Name><Content>Old</Content></ReportParagraph><ReportDataTable><Name>T</Name></ReportDataTable><ReportImage><Name>I</Name></ReportImage></ReportItems></ReportSection></ReportSections></Reporting>")
            ' A section is chosen first, so the text editor refuses and only sets the status text.
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1)
            designer.ToolsItemTextEditor.PerformClick()
            Assert.Equal("Select a paragraph to edit its text.", designer.ToolStripStatus.Text)

            Using OnWindow("InsertDateForm", Sub(f)
                                                 ' SelectedDate takes text, here the date in the
                                                 ' current culture's form; the report stores the date
                                                 ' as 2024-03-15 either way.
                                                 DirectCast(f, MIROVAN.ContentEditor.InsertDateForm).SelectedDate = New Date(2024, 3, 15).ToString()
                                                 DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                             End Sub)
                ' A new calendar opens the date window at once, which the timer answers.
                designer.NewReportCalendarToolStripMenuItem.PerformClick()
            End Using
            Dim saved As New Xml.XmlDocument()
            saved.LoadXml(designer.XmlReport.Text)
            ' The date is stored in a Value element under the calendar's SelectedDate.
            Assert.Equal("2024-03-15", saved.SelectSingleNode("//ReportCalendar/SelectedDate/Value").InnerText)

            Dim section As TreeNode = designer.trvReport.Nodes(0).Nodes(1)
            ' The section's first child is paragraph P, so the text editor opens with its content.
            designer.trvReport.SelectedNode = section.Nodes(0)
            Using OnWindow("InsertContentForm", Sub(f)
                                                    DirectCast(f, MIROVAN.ContentEditor.InsertContentForm).Content.Text = "Edited text"
                                                    DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                End Sub)
                designer.ToolsItemTextEditor.PerformClick()
            End Using
            Assert.Contains("<Content>Edited text</Content>", designer.XmlReport.Text)

            ' The data table T is the section's second child; with no data source open the editor
            ' is refused.
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1).Nodes(1)
            designer.mnuEditReportItem.PerformClick()
            Assert.Equal("Open a data source to pick the data table's table from.", designer.ToolStripStatus.Text)
            designer.OpenDataSource(data)
            ' The field window lists the open data's tables; the handler picks Regions and
            ' confirms.
            Using OnWindow("InsertFieldForm", Sub(f)
                                                  Dim list = f.Controls.Find("lsvItems", True).OfType(Of ListView)().First()
                                                  list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Regions").Selected = True
                                                  DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                              End Sub)
                designer.mnuEditReportItem.PerformClick()
            End Using
            Assert.Contains("<TableName>Regions</TableName>", designer.XmlReport.Text)

            ' The picture is written next to the data file as a 3 by 2 PNG, small enough that its
            ' Base64 is short.
            Dim picture As String = Path.ChangeExtension(data, ".png")
            Using bitmap As New Drawing.Bitmap(3, 2)
                bitmap.Save(picture, Drawing.Imaging.ImageFormat.Png)
            End Using
            designer.trvReport.SelectedNode = designer.trvReport.Nodes(0).Nodes(1).Nodes(2)
            ' Two timers run at once because two windows open in turn: the file window is answered
            ' by typing the path into its editable combo box and clicking Open, then the image
            ' properties window is confirmed with OK.
            Using files As Timer = OnWindow("DialogForm", Sub(f)
                                             Dim all As Func(Of Control, IEnumerable(Of Control)) = Nothing
                                             ' The lambda is declared first and assigned after so
                                             ' it can call itself, flattening the whole control
                                             ' tree.
                                             all = Function(c) c.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(all(child)))
                                             Dim controls = all(f)
                                             controls.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = picture
                                             ' Ampersands are removed from button text because
                                             ' they mark keyboard mnemonics, as in &Open.
                                             controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                         End Sub),
                  images As Timer = OnWindow("ImagePropertiesForm", Sub(f) DirectCast(f.Controls.Find("cmdOK", True)(0), Button).PerformClick())
                designer.mnuEditReportItem.PerformClick()
            End Using
            ' The image is embedded as the Base64 of the file's exact bytes, not as a path.
            Assert.Contains("<Base64>" & Convert.ToBase64String(File.ReadAllBytes(picture)) & "</Base64>", designer.XmlReport.Text)
            File.Delete(picture)

            designer.mnuBuildRun.PerformClick()
            ' The build shows both the edited paragraph text and a value from the Regions table
            ' picked above.
            Assert.Contains("Edited text", designer.DRSReportViewer.ReportText)
            Assert.Contains("North-77", designer.DRSReportViewer.ReportText)
        Finally
            CloseDesigner()
            File.Delete(data)
        End Try
    End Sub

    ''' <summary>
    ''' The fragment library's folder window picks the new folder's location in the folder select
    ''' window: the folder is made in the folder picked there, not in the one chosen in the tree.
    ''' </summary>
    <Fact>
    Public Sub FolderForm_LocationIsPickedInTheFolderSelectWindow()
        ' The library's store path is static and shared, so it is kept here and set back in
        ' Finally.
        Dim defaultStore As String = ReportFragmentLibraryForm.DefaultStoreFile
        ' A fresh GUID folder in temp means the library starts with no folders and never touches
        ' the usual store.
        ReportFragmentLibraryForm.DefaultStoreFile = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N"), "Fragments.ENF")
        AppUI.ShowReportFragmentLibrary()
        Dim library As ReportFragmentLibraryForm = Application.OpenForms.OfType(Of ReportFragmentLibraryForm)().Last()
        Try
            library.NewFolder(New ReportFragmentFolder() With {.FolderName = "Sales"}, True)
            library.NewFolder(New ReportFragmentFolder() With {.FolderName = "Staff"}, True)
            ' Choosing the tree's first node means a folder made there would land in the wrong
            ' place if the picked location were ignored.
            library.trvFolders.SelectedNode = library.trvFolders.Nodes(0)
            Dim listed As String = Nothing
            ' Two windows are answered, nested: New Folder opens the folder form, and a click on
            ' its location label opens the folder select window over it.
            Using OnWindow("ReportFolderSelect", Sub(f)
                                                     Dim tree = CType(f, ReportFolderSelect).FolderSelect1.FolderTree
                                                     ' The select window lists the library's folders
                                                     ' under its root node; they are recorded, and Staff
                                                     ' is picked.
                                                     listed = String.Join(",", tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                                     tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Staff")
                                                     CType(f, ReportFolderSelect).cmdOK.PerformClick()
                                                 End Sub)
                Using OnWindow("ReportFolderForm", Sub(f)
                                                       Dim form = CType(f, ReportFolderForm)
                                                       form.txtName.Text = "Rota"
                                                       ' OnClick is protected, so it is invoked by
                                                       ' reflection to act as a click on the location
                                                       ' label, which opens the select window.
                                                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.lblLocation, {EventArgs.Empty})
                                                       ' Once the select window closes, the label shows the
                                                       ' picked folder.
                                                       Assert.Equal("Location: Staff", form.lblLocation.Text)
                                                       form.cmdOK.PerformClick()
                                                   End Sub)
                    library.mnuFileNewFolder.PerformClick()
                End Using
            End Using
            ' Both folders made above are offered as locations, in the order they were made.
            Assert.Equal("Sales,Staff", listed)
            Dim staff As TreeNode = library.trvFolders.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Staff")
            ' The new folder Rota sits under Staff, the picked folder, and nowhere else.
            Assert.Equal({"Rota"}, staff.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Finally
            ' Runs even when an assertion fails, so the library is closed and the store path is
            ' always set back.
            library.Close()
            ReportFragmentLibraryForm.DefaultStoreFile = defaultStore
        End Try
    End Sub

    ''' <summary>
    ''' The chart designer's Edit items: Titles and Legends put a new title and legend in the grid and
    ''' the chart definition (kept on reopening), Fields picks the series' Y values from the data
    ''' table's columns; Save Image reports whether the chart gave its image (Mono's has none).
    ''' </summary>
    <Fact>
    Public Sub ChartDesigner_EditItemsEditTheChartsPartsAndSaveImageReportsItsOutcome()
        Dim imageFile As String = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N") & ".png")
        AppUI.ShowChartDesigner()
        Dim chart As ReportChartDesignForm = Application.OpenForms.OfType(Of ReportChartDesignForm)().Last()
        Try
            chart.mnuEditChartTitles.PerformClick()
            ' Titles adds a new title and selects it in the appearance grid.
            Dim title = chart.ChartAppearanceProperties.SelectedObject
            TypeDescriptor.GetProperties(title)("Text").SetValue(title, "Sales by month")
            ' The grid edit is raised by reflection as in SetGridValue, with the title's earlier
            ' text passed as the old value.
            GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart.ChartAppearanceProperties, New Object() {New PropertyValueChangedEventArgs(chart.ChartAppearanceProperties.SelectedGridItem, "Title1")})
            chart.mnuEditChartLegends.PerformClick()
            ' Legends adds a legend named Legend1 and selects it in the grid.
            Assert.Equal("Legend1", CType(chart.ChartAppearanceProperties.SelectedObject, DataVisualization.Charting.Legend).Name)

            chart.mnuEditChartFields.PerformClick()
            ' With no data table set, Fields can list no columns, so it only reports this.
            Assert.StartsWith("The chart has no fields", chart.LabelMessage.Text)
            Dim table As New DataTable("Sales")
            table.Columns.Add("Month")
            table.Columns.Add("Amount", GetType(Integer))
            ' A two-column table gives the field window columns to pick from.
            chart.DataTable = table
            Using OnWindow("InsertFieldForm", Sub(f)
                                                  Dim list = f.Controls.Find("lsvItems", True).OfType(Of ListView)().First()
                                                  list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Amount").Selected = True
                                                  DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                              End Sub)
                ' The field window lists the table's columns; the handler picks Amount and
                ' confirms.
                chart.mnuEditChartFields.PerformClick()
            End Using
            ' The definition is parsed as XML so single attributes can be checked.
            Dim definition As XElement = XElement.Parse(chart.ChartXML)
            Assert.Equal("Sales by month", definition.Element("Titles").Element("Title").Attribute("Text").Value)
            Assert.Equal("Legend1", definition.Element("Legends").Element("Legend").Attribute("Name").Value)
            ' The picked column becomes the series' YValueMembers.
            Assert.Equal("Amount", definition.Element("Series").Element("Series").Attribute("YValueMembers").Value)
            ' Loading the definition back into the designer shows the title survives a reopen.
            chart.NewFile(chart.ChartXML)
            Assert.Contains("Sales by month", chart.ChartXML)

            AnswerSaveDialog(imageFile)
            chart.mnuFileSaveImage.PerformClick()
            Dim saved As Boolean = File.Exists(imageFile)
            ' The expected message is chosen by whether the file was written, so the test passes
            ' both where the chart can give its image and where it can't.
            Assert.StartsWith(If(saved, "The chart image is saved", "The chart image can't be saved here"), chart.LabelMessage.Text)
        Finally
            chart.Close()
            File.Delete(imageFile)
        End Try
    End Sub

    ''' <summary>
    ''' Opening a file that is no drawing in the drawing designer says so in a load error message and
    ''' keeps the drawing on the canvas.
    ''' </summary>
    <Fact>
    Public Sub DrawingDesigner_OpenOnAFileThatIsNoDrawingIsReported()
        ' The .drw extension is given to a file whose content is plain text and no drawing.
        Dim textFile As String = Path.Combine(Path.GetTempPath(), "designereditors-" & Guid.NewGuid().ToString("N") & ".drw")
        File.WriteAllText(textFile, "no drawing here")
        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            Try
                manager.ToolsItemDrawingDesigner.PerformClick()
                Dim designer As Form = Application.OpenForms("DrawingDesignerForm")
                Dim canvas = DirectCast(designer.Controls.Find("CanvasCtl", True)(0), MIROVAN.DrawingLibrary.CanvasCtl)
                ' One clock is placed on the canvas first, so a failed load can be seen to leave
                ' it there.
                canvas.Canvas.Shapes.Add(New MIROVAN.DrawingLibrary.Clock())
                Dim seen As String = Nothing
                Using OnWindow("MessageBoxForm", Sub(f)
                                                     ' The message text is read from the message box
                                                     ' form's private msgbox_text field and joined to its
                                                     ' caption with a pipe, so one string checks both.
                                                     seen = f.Text & "|" & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
                                                     f.Close()
                                                 End Sub)
                    ' Opening through the recent files interface takes the same load path as
                    ' picking the file from the recent list.
                    CType(designer, MIROVAN.UtilityLibrary.IMRUClient).OpenMRUFile(textFile)
                End Using
                Assert.StartsWith("Load error:|Exception:", seen)
                ' The failed load left the canvas as it was: still the one clock.
                Assert.Equal(1, canvas.Canvas.Shapes.Count)
                designer.Close()
            Finally
                File.Delete(textFile)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Fills in and confirms a save dialog that a later click opens; it must be called before that
    ''' click because the dialog is modal and blocks the caller.
    ''' </summary>
    Private Shared Sub AnswerSaveDialog(ByVal fileName As String)
        ' A Windows Forms timer, so its ticks run on the UI thread inside the dialog's modal loop
        ' every 200 ms.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' The newest open form whose type name contains CommonDialog is taken as the save
                ' dialog; until one opens the tick returns and waits for the next.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().FullName.Contains("CommonDialog"))
                If dialog Is Nothing Then Return
                ' Stopped before the controls are touched so a later tick can't answer the same
                ' dialog twice.
                timer.Stop()
                Dim boxes = New List(Of Control)
                ' A breadth-first walk with a queue collects every control in the dialog, however
                ' deeply nested.
                Dim pending As New Queue(Of Control)({dialog})
                While pending.Count > 0
                    For Each c As Control In pending.Dequeue().Controls
                        boxes.Add(c)
                        pending.Enqueue(c)
                    Next
                End While
                ' The first visible editable combo box is the file name box; the given path is
                ' typed into it.
                boxes.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                ' The button whose text, with the mnemonic ampersand removed, reads Save confirms
                ' the dialog.
                boxes.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
            End Sub
        timer.Start()
    End Sub

End Class
