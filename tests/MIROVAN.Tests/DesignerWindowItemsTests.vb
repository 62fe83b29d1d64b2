Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The 004 designer windows' items that reach what their window does, the password manager's
''' list and tool bar, the XQuery designer's XPath bar and the drawing designer's canvas, property
''' grid and editors. Test files are written into a temporary folder of the test.
''' </summary>
Public Class DesignerWindowItemsTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the GUID in the name gives every test its own
    ''' folder.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "designeritems-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Three orders, two of which have qty 4; the data-filter test relies on that to expect "2
    ''' item(s)".
    ''' </summary>
    Private Const OrdersXml As String = "<orders><order><item>Widget</item><qty>4</qty></order><order><item>Gadget</item><qty>7</qty></order><order><item>Gizmo</item><qty>4</qty></order></orders>"

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    ''' <summary>
    ''' Open forms are closed first, then the folder is deleted recursively with everything written
    ''' into it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>
    ''' Returns the full path so callers can hand it to file dialogs and asserts.
    ''' </summary>
    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>Gives the content window the text and presses OK, or Cancel for Nothing.</summary>
    Private Shared Sub AnswerContent(ByVal text As String)
        ' Answer is given a test that picks the content window and the action to run on it.
        Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.InsertContentForm,
               Sub(window)
                   If text IsNot Nothing Then DirectCast(window, MIROVAN.ContentEditor.InsertContentForm).Content.Text = text
                   ' Controls.Find searches child controls at every depth and (0) takes the first
                   ' match; with Nothing the text box is left untouched and Cancel is pressed.
                   DirectCast(window.Controls.Find(If(text Is Nothing, "btnCancel", "btnOK"), True)(0), Button).PerformClick()
               End Sub)
    End Sub

#Region "Query designers"

    ''' <summary>
    ''' Each of the three query designers must close through its own command and end up disposed.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigners_OKAndExitCloseTheWindow()
        Dim xquery As New XQueryDesignerForm With {.DataXML = OrdersXml}
        xquery.Show()
        xquery.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, xquery.DialogResult)
        Assert.True(xquery.IsDisposed)

        Dim json As New JSonQueryDesignerForm
        json.Show()
        Member(Of Button)(json, "btnCancel").PerformClick()
        Assert.True(json.IsDisposed)

        Dim query As New DataQueryDesignerForm
        query.Show()
        Click(query, "mnuFileExit")
        ' File > Exit is expected to leave DialogResult at Cancel, unlike OK above.
        Assert.Equal(DialogResult.Cancel, query.DialogResult)
        Assert.True(query.IsDisposed)
    End Sub

    <Fact>
    Public Sub JSonQueryDesigner_ToolBarOpenReadsTheDataAndSaveWritesTheResult()
        Dim data As String = WriteFile("orders.json", "{""orders"":[{""item"":""Widget"",""qty"":4},{""item"":""Gadget"",""qty"":7}]}")
        Dim saved As String = Path.Combine(m_Folder, "result.json")
        Dim designer As New JSonQueryDesignerForm
        designer.Show()
        AnswerFileDialog(data)
        Click(designer, "OpenToolStripButton")
        ' Opening the JSON file through the answered file dialog fills the tree; four top-level
        ' nodes are expected.
        Assert.Equal(4, designer.JSonDataTree.Nodes.Count)
        designer.CommandText = "//orders[qty>5]/item"
        designer.btnExecute.PerformClick()
        AnswerFileDialog(saved)
        Click(designer, "SaveToolStripButton")
        ' The status label names the exact path written.
        Assert.Equal("Saved " & saved, designer.lblStatus.Text)
        Assert.Equal("Gadget", CStr(Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(saved))("result")("item")))
    End Sub

    ''' <summary>
    ''' The XPath bar's text box lies between the navigation arrows and Go in the designer's narrow
    ''' bar, and what is typed into it is found in the tree.
    ''' </summary>
    <Fact>
    Public Sub XQueryDesigner_XPathBarTextBoxCanBeTypedInto()
        Dim designer As New XQueryDesignerForm With {.DataXML = OrdersXml}
        designer.Show()
        ' Lets the layout run, so the bar's child controls have their real positions before they
        ' are measured.
        Application.DoEvents()
        Dim bar As Control = designer.XPathNavBar
        Dim box As Control = bar.Controls("txtXPath"), go As Control = bar.Controls("btnGo")
        ' The text box has to be at least 60 px wide and fit within the bar.
        Assert.InRange(box.Width, 60, bar.Width)
        Assert.True(box.Left >= bar.Controls("lblPrevious").Right AndAlso box.Right <= go.Left)
        ' The path picks the second order's qty element, so the selected tree node shows the
        ' element name "qty".
        box.Text = "//order[2]/qty"
        DirectCast(go, Button).PerformClick()
        Assert.Equal("qty", designer.XmlDataTree.SelectedNode.Text)
    End Sub

#End Region

#Region "Web scraping designer"

    <Fact>
    Public Sub WebScrapingDesigner_ExecuteBackForwardExtractLinksAndSave()
        Dim pages As New Dictionary(Of String, String) From {
            {"/a.html", "<html><body><h1>Shop A</h1><a href=""b.html"">B</a><a href=""c.html"">C</a></body></html>"},
            {"/b.html", "<html><body><h1>Shop B</h1></body></html>"}}
        ' WithWebServer serves the two pages and passes its base address in; page names are
        ' appended to it directly.
        EngineDesignersTests.WithWebServer(pages,
            Sub(address)
                Dim designer As New WebscrapeDesignForm
                designer.Show()
                designer.cboURL.Text = address & "a.html"
                ' Executing a.html and then b.html builds a two-entry history.
                designer.btnExecute.PerformClick()
                designer.cboURL.Text = address & "b.html"
                designer.btnExecute.PerformClick()
                Assert.Equal("Scraped " & address & "b.html", designer.lblDataFilter.Text)
                designer.BackToolStripButton.PerformClick()
                Assert.Equal("Scraped " & address & "a.html", designer.lblDataFilter.Text)
                ' A second Back, already at the first page, keeps a.html in the URL box.
                designer.BackToolStripButton.PerformClick()
                Assert.Equal(address & "a.html", designer.cboURL.Text)
                designer.ForwardToolStripButton.PerformClick()
                Assert.Equal("Scraped " & address & "b.html", designer.lblDataFilter.Text)
                ' Returns to page A, so Extract Links and Save below work on A.
                designer.BackToolStripButton.PerformClick()

                ' Extract Links opens a new XQuery designer; Last() takes the newest one. Page A
                ' has two links, so two items are returned.
                designer.ExtractLinksToolStripButton.PerformClick()
                Dim xquery = Application.OpenForms.OfType(Of XQueryDesignerForm)().Last()
                Assert.Equal("2 item(s) returned.", xquery.lblStatus.Text)
                Assert.Contains("b.html", xquery.ResultXML)
                Assert.Contains("c.html", xquery.ResultXML)
                xquery.Close()

                ' Saving writes page A's HTML, which the Shop A heading identifies.
                Dim saved As String = Path.Combine(m_Folder, "page.xml")
                AnswerFileDialog(saved)
                designer.mnuFileSave.PerformClick()
                Assert.Contains("<h1>Shop A</h1>", File.ReadAllText(saved))
            End Sub)
    End Sub

#End Region

#Region "XML explorer, data view, file packages"

    <Fact>
    Public Sub XmlExplorer_CloseEmptiesTheWindowAndOKKeepsTheEditorsText()
        Dim explorer As New XMLExplorerForm With {.DataXML = OrdersXml}
        explorer.Show()
        Assert.Equal(OrdersXml, explorer.XmlEditor.Text)
        ' Close must clear the editor, DataXML and the tree together.
        explorer.mnuFileClose.PerformClick()
        Assert.Equal("", explorer.XmlEditor.Text)
        Assert.Null(explorer.DataXML)
        Assert.Equal(0, explorer.XmlDataTree.Nodes.Count)

        ' After Close, OK must still copy the editor's current text into DataXML.
        explorer.XmlEditor.Text = "<a>1</a>"
        Member(Of Button)(explorer, "btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, explorer.DialogResult)
        Assert.Equal("<a>1</a>", explorer.DataXML)
    End Sub

    <Fact>
    Public Sub DataView_DataFiltersFiltersByTheTreeNodeAndCloseDataSourceEmptiesTheGrid()
        Dim view As New DataViewForm With {.DataXML = OrdersXml}
        view.Show()
        Dim order As TreeNode = view.XmlDataTree.Nodes(0).Nodes(0)
        ' Selects the text node under the first order's qty, whose value is 4.
        view.XmlDataTree.SelectedNode = order.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "qty").Nodes(0)
        ' Filtering on qty = '4' keeps Widget and Gizmo, 2 of the 3 orders.
        view.mnuDataFilters.PerformClick()
        Assert.Equal("2 item(s)", view.ItemsCountToolStripStatusLabel.Text)
        Assert.Equal("Filter: [qty] = '4'", view.lblDataFilter.Text)

        ' Closing the data source must empty the grid and the tree, reset the count to 0 and clear
        ' the filter label.
        view.mnuFileCloseDataSource.PerformClick()
        Assert.Equal(0, view.DataTableResultsGrid.Rows.Count)
        Assert.Equal(0, view.XmlDataTree.Nodes.Count)
        Assert.Equal("0 item(s)", view.ItemsCountToolStripStatusLabel.Text)
        Assert.Equal("", view.lblDataFilter.Text)
    End Sub

    <Fact>
    Public Sub FilePackageManager_FindSelectsAFileAndPropertiesShowsIt()
        WriteFile("a.csv", "x")
        WriteFile("b.txt", "y")
        Dim packages As New FilePackageManagerForm
        packages.Show()
        packages.cbPaths.Text = m_Folder
        packages.btnGo.PerformClick()
        packages.FindToolStripButton.PerformClick()
        Dim find As frmSearchText = Application.OpenForms.OfType(Of frmSearchText)().Single()
        ' "b.t" matches only b.txt, so exactly that item must end up selected.
        find.cboWord.Text = "b.t"
        find.btnFindNext.PerformClick()
        Assert.Equal({"b.txt"}, packages.FileListView.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        find.Close()

        Dim shown As String = Nothing
        ' Properties is expected to show its window modally. BeginInvoke queues this code, which
        ' runs inside that window's message loop, records its FileName and presses OK so that
        ' Click returns.
        packages.BeginInvoke(New MethodInvoker(
            Sub()
                Dim window As FilePackagePropertiesForm = Application.OpenForms.OfType(Of FilePackagePropertiesForm)().Single()
                shown = window.FileName
                window.cmdOK.PerformClick()
            End Sub))
        Click(packages, "PropertiesToolStripButton")
        Assert.Equal(Path.Combine(m_Folder, "b.txt"), shown)
    End Sub

#End Region

#Region "Password manager"

    <Fact>
    Public Sub PasswordManager_KeepsItsColumnsOverADialogAndMovesDeletesAndEditsThroughTheMenus()
        Dim manager As New PasswordManagementForm
        manager.Show()
        Application.DoEvents()
        ' DoEvents above lets the strip lay out before placement and bounds are read.
        Dim strip As ToolStrip = Member(Of ToolStrip)(manager, "ToolStrip")
        Dim items = strip.Items.Cast(Of ToolStripItem)().Where(Function(i) TypeOf i IsNot ToolStripSeparator).ToList()
        ' No item may spill into the overflow menu, and no two items may overlap.
        Assert.All(items, Sub(i) Assert.Equal(ToolStripItemPlacement.Main, i.Placement))
        Assert.False(items.Any(Function(i) items.Any(Function(o) o IsNot i AndAlso o.Bounds.IntersectsWith(i.Bounds))))

        Answer(Function(f) TypeOf f Is PasswordFolderForm,
               Sub(window)
                   DirectCast(window, PasswordFolderForm).txtName.Text = "Mail"
                   DirectCast(window, PasswordFolderForm).cmdOK.PerformClick()
               End Sub)
        manager.NewFolderToolStripButton.PerformClick()
        ' After a folder is created, the list shows the three password columns in this order.
        Assert.Equal({"Name", "User Login", "Website URL"}, manager.lsvItems.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())

        For Each name As String In {"first", "second", "third"}
            ' The passwords are added under the folder that is selected at this point.
            manager.PasswordStore.Add(New MIROVAN.PasswordVault.DataPassword With {.Name = name, .Parent = DirectCast(manager.trvExplorer.SelectedNode.Tag, MIROVAN.PasswordVault.DataPasswordFolder)})
        Next
        ' Clearing the selection first makes the next assignment a real change, so the list is
        ' filled again from the store.
        manager.trvExplorer.SelectedNode = Nothing
        manager.trvExplorer.SelectedNode = manager.trvExplorer.Nodes(0)
        manager.lsvItems.Items(2).Selected = True
        ' Item 2 ("third") moves above "second", which reorders the store itself.
        Click(manager, "mnuEditMoveUp")
        Assert.Equal({"first", "third", "second"}, manager.PasswordStore.Select(Function(p) p.Name).ToArray())
        manager.lsvItems.ListView.SelectedItems.Clear()
        manager.lsvItems.Items(0).Selected = True
        ' Moving the top item up leaves the order unchanged.
        Click(manager, "mnuEditMoveUp")
        Assert.Equal({"first", "third", "second"}, manager.PasswordStore.Select(Function(p) p.Name).ToArray())
        ' Delete removes the selected item, "first".
        Click(manager, "mnuEditDelete")
        Assert.Equal({"third", "second"}, manager.PasswordStore.Select(Function(p) p.Name).ToArray())

        manager.lsvItems.Items(0).Selected = True
        Answer(Function(f) f.Text = "Password - third",
               Sub(window)
                   DirectCast(AllControls(window).OfType(Of PropertyGrid)().Single().SelectedObject, MIROVAN.PasswordVault.DataPassword).UserLogin = "ann"
                   AllControls(window).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub)
        Click(manager, "mnuEditItem")
        ' SubItems(1) is the User Login column, which shows the edited login.
        Assert.Equal("ann", manager.lsvItems.Items(0).SubItems(1).Text)
    End Sub

#End Region

#Region "Drawing designer"

    ''' <summary>
    ''' As the main window's Tools > Drawing Designer opens it: the new drawing's canvas is the page,
    ''' a gauge drawn beyond 150 px is chosen into the property grid where its value is set, a
    ''' barcode double-clicked takes the text of the content window, the text tool cancelled adds
    ''' nothing, and the grid's Items open the shapes in the collection editor (once, with a second
    ''' designer open).
    ''' </summary>
    <Fact>
    Public Sub DrawingDesigner_ShapesReachThePropertyGridAndTheirEditors()
        Dim designer As New MIROVAN.ContentEditor.DrawingDesignerForm
        designer.Show()
        Application.DoEvents()
        ' Controls.Find with True searches nested containers, so the canvas and grid are found
        ' wherever they sit.
        Dim canvas = DirectCast(designer.Controls.Find("CanvasCtl", True)(0), MIROVAN.DrawingLibrary.CanvasCtl)
        Dim grid = DirectCast(designer.Controls.Find("GraphicsProperties", True)(0), PropertyGrid)
        ' The canvas control must be exactly the size of the drawing's page.
        Assert.Equal(New Drawing.Size(canvas.Canvas.Width, canvas.Canvas.Height), canvas.Size)

        Click(designer, "GaugeBtn")
        Mouse(canvas, "OnMouseDown", 200, 100)
        ' A drag from (200,100) to (320,220) draws a 120 px gauge starting past x 150.
        Mouse(canvas, "OnMouseUp", 320, 220)
        Dim gauge = DirectCast(canvas.Canvas.Shapes(0), MIROVAN.DrawingLibrary.Gauge)
        Assert.Same(gauge, grid.SelectedObject)
        ' The value is set through the property descriptor, the same path a property grid uses.
        System.ComponentModel.TypeDescriptor.GetProperties(gauge)("Value").SetValue(gauge, 75.0F)
        Assert.Equal(75.0F, gauge.Value)

        Click(designer, "BarcodeBtn")
        Mouse(canvas, "OnMouseDown", 20, 260)
        Mouse(canvas, "OnMouseUp", 220, 330)
        ' The content answer is registered before the double-click that opens the window.
        AnswerContent("ABC-42")
        ' OnDoubleClick is protected, so it is called through reflection; the barcode is
        ' Shapes(1), after the gauge.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(canvas, {EventArgs.Empty})
        Assert.Equal("ABC-42", DirectCast(canvas.Canvas.Shapes(1), MIROVAN.DrawingLibrary.Barcode).Value)

        Click(designer, "SimpleTextBtn")
        AnswerContent(Nothing)
        Mouse(canvas, "OnMouseDown", 20, 20)
        Mouse(canvas, "OnMouseUp", 120, 60)
        ' Cancelling the content window for the text tool adds no shape, so the count stays 2.
        Assert.Equal(2, canvas.Canvas.Shapes.Count)

        ' With a second designer open, the grid's Items open one editor, of this designer's shapes.
        Dim other As New MIROVAN.ContentEditor.DrawingDesignerForm
        other.Show()
        Dim listed As New List(Of Integer)
        ' A Timer ticks on the UI thread while the editor's modal loop runs. Each tick records the
        ' item count of every visible collection editor's first list box and closes that editor.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name.Contains("CollectionForm")).ToList()
                    listed.Add(AllControls(window).OfType(Of ListBox)().First().Items.Count)
                    window.Close()
                Next
            End Sub
        timer.Start()
        Dim result As DialogResult
        MIROVAN.DrawingLibrary.EventSink.OnOpenShapesEditor(AllControls(grid).OfType(Of System.Windows.Forms.Design.IWindowsFormsEditorService)().First(), result)
        timer.Stop()
        ' Exactly one editor may open, and it must list this designer's two shapes, not the other
        ' designer's.
        Assert.Equal({2}, listed.ToArray())
    End Sub

#End Region

End Class
