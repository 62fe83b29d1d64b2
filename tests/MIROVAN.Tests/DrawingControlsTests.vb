Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports MIROVAN.DrawingLibrary

Public Class DrawingControlsTests
    Inherits LicensedTest

    ''' <summary>
    ''' Counts pixels darker than brightness 0.3 in the area; Right and Bottom are exclusive, so
    ''' Rectangle(0,55,200,15) scans x 0..199 and y 55..69, 3000 pixels. The area must lie within
    ''' the bitmap, or GetPixel throws.
    ''' </summary>
    Private Shared Function DarkPixels(ByVal bmp As Bitmap, ByVal area As Rectangle) As Integer
        Dim n As Integer = 0
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                If bmp.GetPixel(x, y).GetBrightness() < 0.3F Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub Barcode_GetImageHoldsBarsThatDecodeBackToTheValue()
        Dim shape As New Barcode()
        shape.Value = "ABC-42"
        Using img As Bitmap = DirectCast(shape.GetImage(), Bitmap)
            Assert.Equal(New Size(200, 70), img.Size)
            Dim reader As New ZXing.BarcodeReader()
            ' The reader is limited to Code 128 with TryHarder, so any successful decode comes
            ' from bars drawn in that format.
            reader.Options.PossibleFormats = New List(Of ZXing.BarcodeFormat) From {ZXing.BarcodeFormat.CODE_128}
            reader.Options.TryHarder = True
            Dim result As ZXing.Result = reader.Decode(img)
            Assert.NotNull(result)
            Assert.Equal("ABC-42", result.Text)
            ' The caption under the bars is drawn too.
            Assert.True(DarkPixels(img, New Rectangle(0, 55, 200, 15)) > 10)
        End Using

        ' Without a value there are no bars, only the white panel.
        shape.Value = ""
        ' With the caption turned off as well, nothing at all may be dark.
        shape.ShowText = False
        Using img As Bitmap = DirectCast(shape.GetImage(), Bitmap)
            Assert.Equal(0, DarkPixels(img, New Rectangle(0, 0, 200, 70)))
        End Using
    End Sub

    <Fact>
    Public Sub Barcode_OnACanvasDrawsItsBars()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        canvas.AddBarcode(10, 10, 210, 80, Color.Black, 1)
        DirectCast(canvas.Shapes(0), Barcode).Value = "12345678"
        ' The selection is cleared before drawing.
        canvas.ClearSelection()
        Using bmp As New Bitmap(250, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                canvas.Draw(g, 0, 0, 1.0F)
            End Using
            ' The bars must fill the band from x 10 to 210, and the strip from x 215 to the right
            ' edge must stay free of dark pixels.
            Assert.True(DarkPixels(bmp, New Rectangle(10, 10, 200, 40)) > 200)
            Assert.Equal(0, DarkPixels(bmp, New Rectangle(215, 0, 35, 100)))
        End Using
    End Sub

    <Fact>
    Public Sub XMLViewer_ShowsTheNodesInTheirColours()
        Using viewer As New MIROVAN.EnhControls.XMLViewer()
            viewer.Text = "<orders><order id=""1""><item>Pen</item></order><order id=""2""><item>Ink &amp; {nib}</item><note/></order></orders>"
            ' The expected text shows two-space indents, lines joined by LF and &amp; shown as
            ' '&'; TrimEnd drops the trailing line break.
            viewer.ProcessXML(True)

            Assert.Equal(String.Join(ChrW(10), "<orders>", "  <order id=""1"">", "    <item>Pen</item>", "  </order>", "  <order id=""2"">",
                                     "    <item>Ink & {nib}</item>", "    <note/>", "  </order>", "</orders>"), viewer.Text.TrimEnd())
            ' Element names take the element colour, attribute values theirs, text the value colour.
            Dim settings As New MIROVAN.EnhControls.XMLViewerSettings()
            ' The first "orders" is the root element's name, 6 characters long.
            viewer.Select(viewer.Text.IndexOf("orders"), 6)
            Assert.Equal(settings.ElementColor.ToArgb(), viewer.SelectionColor.ToArgb())
            viewer.Select(viewer.Text.IndexOf("Pen"), 3)
            Assert.Equal(settings.ValueColor.ToArgb(), viewer.SelectionColor.ToArgb())
            ' The first "id" in the text is the attribute name on the first order.
            viewer.Select(viewer.Text.IndexOf("id"), 2)
            Assert.Equal(settings.AttributeKeyColor.ToArgb(), viewer.SelectionColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub XMLViewer_MalformedXmlThrowsItsParseError()
        Using viewer As New MIROVAN.EnhControls.XMLViewer()
            viewer.Text = "<bad><xml>"
            Assert.Throws(Of System.Xml.XmlException)(Sub() viewer.ProcessXML(True))
        End Using
    End Sub

    <Fact>
    Public Sub TextReport_DeletesPrintsAndOffersItsContextMenu()
        Using report As New MIROVAN.EnhControls.TextReport()
            report.Text = "Hello report world"
            ' Characters 5 to 11 are " report", so deleting them leaves "Hello world".
            report.Select(5, 7)
            report.Delete()
            Assert.Equal("Hello world", report.Text)

            ' The context menu's items reach the same commands.
            Assert.True(report.EnableContextMenu)
            Dim menu As ContextMenuStrip = report.ContextMenuStrip
            ' Looks items up with their '&' mnemonic markers removed.
            Dim item As Func(Of String, ToolStripItem) = Function(t) menu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text.Replace("&", "") = t)
            item("Select All").PerformClick()
            Assert.Equal(report.TextLength, report.SelectionLength)
            item("Delete").PerformClick()
            Assert.Equal("", report.Text)
            ' Turning the option off removes the menu entirely.
            report.EnableContextMenu = False
            Assert.Null(report.ContextMenuStrip)

            ' Printing runs the text over as many pages as it needs.
            report.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(i) "Line " & i))
            Dim pages As Integer = 0
            Dim pageImage As New Bitmap(850, 1100)
            ' The private PrintPage handler is called directly, one page per call, through
            ' reflection.
            Dim printPage As Reflection.MethodInfo = GetType(MIROVAN.EnhControls.TextReport).GetMethod("PrintDocument_PrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim more As Boolean = True
            ' The cap of 20 pages stops the loop if HasMorePages never turns False.
            While more AndAlso pages < 20
                Using g As Graphics = Graphics.FromImage(pageImage)
                    ' A 650x900 margin area on an 850x1100 page; 200 lines are expected to need
                    ' between 2 and 10 pages.
                    Dim e As New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                    printPage.Invoke(report, New Object() {report.PrintDocument, e})
                    more = e.HasMorePages
                End Using
                pages += 1
            End While
            Assert.InRange(pages, 2, 10)
        End Using
    End Sub

    <Fact>
    Public Sub XPathNavBar_ExecuteXPathSelectsTheNodeThePathNames()
        Dim document As New System.Xml.XmlDocument()
        document.LoadXml("<orders><order><item>Pen</item></order><order><item>Ink</item><item>Nib</item></order></orders>")
        Using tree As New MIROVAN.EnhControls.XMLTreeView(), bar As New MIROVAN.EnhControls.XPathNavBar()
            tree.XmlDocument = document
            bar.XmlDocument = document
            ' The bar and the tree share one document, and the bar selects nodes in this tree.
            bar.XmlTreeView = tree
            Dim navigated As Integer = 0
            AddHandler bar.XPathNavigated, Sub(sender, e) navigated += 1

            bar.ExecuteXPath("/orders/order[2]/item[2]")
            Dim selected As TreeNode = tree.SelectedNode
            ' LinkedNode maps the XmlNode to its TreeNode; order[2]/item[2] is the Nib item.
            Assert.Same(MIROVAN.LinqExtensions.XPathFoundation.LinkedNode(document.SelectSingleNode("/orders/order[2]/item[2]")), selected)
            Assert.Equal("Nib", selected.Nodes(0).Text)
            ' One successful path raises XPathNavigated exactly once.
            Assert.Equal(1, navigated)

            ' A path that names nothing leaves the selection where it is.
            bar.ExecuteXPath("/orders/nothing")
            ' A path with no match changes nothing and raises no event.
            Assert.Same(selected, tree.SelectedNode)
            Assert.Equal(1, navigated)

            ' The bar's own moves go on from the selected node.
            bar.PreviousNode()
            Assert.Equal("Ink", tree.SelectedNode.Nodes(0).Text)
            bar.RootNode()
            ' RootNode selects the /orders element.
            Assert.Same(MIROVAN.LinqExtensions.XPathFoundation.LinkedNode(document.SelectSingleNode("/orders")), tree.SelectedNode)
        End Using
    End Sub

    <Fact>
    Public Sub ProgressIndicator_LabelShowsHowFarTheBarIs()
        Using indicator As New MIROVAN.EnhControls.ProgressIndicator()
            indicator.Min = 0
            indicator.Max = 200
            ' 50 on a 0..200 range is 25 %, and 200 is 100 %.
            indicator.Value = 50
            Assert.Equal("25 %", indicator.lblMessage.Text)
            indicator.Value = 200
            Assert.Equal("100 %", indicator.lblMessage.Text)
            ' A value past the range is refused by the bar, as the property says.
            Assert.Throws(Of ArgumentOutOfRangeException)(Sub() indicator.Value = 500)
            ' The refused value leaves the label at its last value.
            Assert.Equal("100 %", indicator.lblMessage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DataNavBar_WorksOutPagesAndPosition()
        Using bar As New MIROVAN.EnhControls.DataNavBar()
            bar.RecordCount = 95
            bar.PageSize = 10
            bar.PageCurrent = 3
            bar.ShowDetails = True
            bar.ApplyChanges()
            ' 95 records at 10 per page need 10 pages, the last one partly filled; page 3 covers
            ' records 21 to 30.
            Assert.Equal(10, bar.PageTotal)
            Assert.Equal("Page 3 of 10", bar.lblDetails.Text)
            Assert.Equal("Results 21-30 of 95", bar.lblResults.Text)
            Assert.True(bar.lblFirst.Enabled AndAlso bar.lblNext.Enabled)

            ' The last page holds the rest; a page past the end is brought back to it.
            bar.PageCurrent = 12
            bar.ApplyChanges()
            ' Page 12 is clamped to the last page, 10, which holds records 91 to 95.
            Assert.Equal(10, bar.PageCurrent)
            Assert.Equal("Results 91-95 of 95", bar.lblResults.Text)
            Assert.False(bar.lblNext.Enabled OrElse bar.lblLast.Enabled)
            Assert.True(bar.lblPrevious.Enabled)

            ' The buttons lie over the bar's line, where a click reaches them.
            Assert.Same(bar.lblNext, bar.GetChildAtPoint(New Point(bar.lblNext.Left + 5, bar.lblNext.Top + 5)))
        End Using
    End Sub

    <Fact>
    Public Sub DataNavBar_ListsItsPageSizeAndKeepsUpAndDownApart()
        Using host As New Form(), bar As New MIROVAN.EnhControls.DataNavBar()
            host.Controls.Add(bar)
            ' Showing the bar on a form lets its load code fill the page-size list.
            host.Show()
            Application.DoEvents()
            ' Once loaded, the page-size box offers the default size.
            Assert.Equal(New Object() {500}, bar.cboPageSize.Items.Cast(Of Object)().ToArray())
            ' A click on the down button reaches it, not the up button beside it.
            Assert.Same(bar.lblDown, bar.GetChildAtPoint(New Point(bar.lblDown.Left + 5, bar.lblDown.Top + 5)))
        End Using
    End Sub

    <Fact>
    Public Sub EnhListView_SortsCountsAndKeepsItsColumns()
        Using list As New MIROVAN.EnhControls.EnhListView()
            list.View = View.Details
            list.Columns.Add("Fruit")
            list.Columns.Add("Qty")
            list.Items.Add(New ListViewItem(New String() {"pear", "3"}))
            list.Items.Add(New ListViewItem(New String() {"apple", "12"}))
            list.Items.Add(New ListViewItem(New String() {"fig", "7"}))
            Assert.Equal(New String() {"Fruit", "Qty"}, list.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray())

            ' The list sorts once it has its window, as it has on a form.
            Assert.NotEqual(IntPtr.Zero, list.ListView.Handle)
            ' Ascending on column 0 sorts the names alphabetically.
            list.Sort(0, SortOrder.Ascending)
            Assert.Equal(New String() {"apple", "fig", "pear"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            ' With no column given, the sort reuses column 0 and reverses the order.
            list.Sort(SortOrder.Descending)
            Assert.Equal(New String() {"pear", "fig", "apple"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            ' The quantity column sorts by number.
            list.Sort(1, SortOrder.Ascending)
            ' A text sort would give 12, 3, 7; the numeric order 3, 7, 12 shows the column is
            ' compared as numbers.
            Assert.Equal(New String() {"3", "7", "12"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray())

            list.ShowCheckedCount = True
            list.CheckBoxes = True
            list.Items(0).Checked = True
            ' The status strip's first item counts all items and the checked ones.
            Assert.Equal("3 Items, 1 Checked", list.ListStatusStrip.Items(0).Text)
            list.ShowCheckedCount = False
            ' Without RefreshStatus the status text would not be rebuilt after the option changes.
            list.RefreshStatus()
            Assert.Equal("3 Items", list.ListStatusStrip.Items(0).Text)
        End Using
    End Sub

    ''' <summary>
    ''' A click on a column header sorts on that column and a second click on it turns the order
    ''' over; SelectedIndex chooses the row it is given, and ItemSelected says whether one is chosen.
    ''' </summary>
    <Fact>
    Public Sub EnhListView_ColumnClickSortsAndSelectedIndexChoosesTheRow()
        Using list As New MIROVAN.EnhControls.EnhListView()
            list.View = View.Details
            list.Columns.Add("Fruit")
            list.Columns.Add("Colour")
            list.Items.Add(New ListViewItem(New String() {"pear", "yellow"}))
            list.Items.Add(New ListViewItem(New String() {"apple", "red"}))
            list.Items.Add(New ListViewItem(New String() {"fig", "black"}))
            ' Reading Handle creates the inner ListView's window, which sorting needs.
            Assert.NotEqual(IntPtr.Zero, list.ListView.Handle)
            Dim names = Function() list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
            ' OnColumnClick is protected, so the click is raised through reflection on the inner
            ' ListView.
            Dim clickColumn = Sub(column As Integer) GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list.ListView, New Object() {New ColumnClickEventArgs(column)})

            clickColumn(0)
            Assert.Equal(New String() {"apple", "fig", "pear"}, names())
            ' A second click on the same column reverses the order.
            clickColumn(0)
            Assert.Equal(New String() {"pear", "fig", "apple"}, names())
            ' A new column sorts ascending by colour: black (fig), red (apple), yellow (pear).
            clickColumn(1)
            Assert.Equal(New String() {"fig", "apple", "pear"}, names())

            Assert.False(list.ItemSelected)
            ' Index 2 refers to the current order, in which pear comes last.
            list.SelectedIndex = 2
            Assert.True(list.ItemSelected)
            Assert.Equal(2, list.SelectedIndex)
            Assert.Equal("pear", list.SelectedText)
        End Using
    End Sub

End Class
