Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The XQuery and JSON query designers' items that reach what their window and the parts it
''' references do: File > New/Close, Close Data Source, File > Open, the Edit commands and Find on
''' the focused text, Insert > Symbol/Date/GUID, the data tree's menu. Windows open as
''' IndigoDQM's Tools menu opens them.
''' </summary>
Public Class XQueryJSonDesignerTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "xqueryjson-" & Guid.NewGuid().ToString("N"))
    Private Const OrdersXml As String = "<orders><order><item>Sprocket</item><qty>6</qty></order><order><item>Bolt</item><qty>2</qty></order></orders>"

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(m_Folder, True)
    End Sub

    Private Shared Function QueryBox(ByVal designer As Form) As RichTextBox
        Return AllControls(Member(Of Control)(designer, "txtCommandText")).OfType(Of RichTextBox)().First()
    End Function

    <Fact>
    Public Sub XQueryDesigner_FileCloseAndNewEmptyTheQueryAndCloseTheData()
        ' Setting DataXML before Show loads the orders into the data tree, so the first checks run
        ' against a window that already holds both a query and data.
        Dim designer As New XQueryDesignerForm With {.DataXML = OrdersXml}
        designer.Show()
        designer.txtCommandText.Text = "//order/item"
        ' New empties the query but keeps the data, since the tree still has its one node; Close,
        ' below, empties the query and also drops the data and the tree.
        Click(designer, "newToolStripMenuItem")
        Assert.Equal("", designer.txtCommandText.Text)
        Assert.Equal(1, designer.XmlDataTree.Nodes.Count)
        designer.txtCommandText.Text = "//order/item"
        Click(designer, "mnuFileClose")
        Assert.Equal("", designer.txtCommandText.Text)
        ' Closing sets DataXML back to Nothing rather than to an empty string.
        Assert.Null(designer.DataXML)
        Assert.Equal(0, designer.XmlDataTree.Nodes.Count)
    End Sub

    <Fact>
    Public Sub JSonQueryDesigner_FileOpenReadsTheDataAndCloseDataSourceClosesIt()
        Dim data As String = Path.Combine(m_Folder, "orders.json")
        ' The tree's top-level count of 4 is what the JSON designer builds from this text, and the
        ' first of those nodes copies as the quoted string "Sprocket".
        File.WriteAllText(data, "{""orders"":[{""item"":""Sprocket"",""qty"":6},{""item"":""Bolt"",""qty"":2}]}")
        Dim designer As New JSonQueryDesignerForm
        designer.Show()
        ' The open-and-close cycle runs twice, once per way of closing the data source, so each
        ' closing path is checked on freshly opened data and opening again after a close is
        ' exercised too.
        For Each item As String In {"mnuFileCloseDataSource", "btnCloseDataSource"}
            ' The file answer is arranged before the click so it is in place when File > Open
            ' shows its dialog.
            AnswerFileDialog(data)
            Click(designer, "mnuFileOpen")
            Assert.Equal(4, designer.JSonDataTree.Nodes.Count)
            Assert.Contains("Sprocket", designer.DataXML)
            ' Copy Node acts on the selected node, so a node is selected first; the copied text
            ' keeps its JSON quotes.
            designer.JSonDataTree.SelectedNode = designer.JSonDataTree.Nodes(0)
            Click(designer, "CopyNodeJSonToolStripMenuItem")
            Assert.Equal("""Sprocket""", Clipboard.GetText())
            Click(designer, item)
            Assert.Equal(0, designer.JSonDataTree.Nodes.Count)
            Assert.Null(designer.DataXML)
        Next
        ' With no data, Execute gives the window's own error.
        designer.CommandText = "//orders/item"
        ' By now both loop passes have closed the data, so DataXML is Nothing and Execute stops
        ' with the designer's own status message instead of running the query.
        designer.btnExecute.PerformClick()
        Assert.Equal("Error: There is no data to query.", designer.lblStatus.Text)
    End Sub

    ''' <summary>
    ''' File > Recent of a window opened later lists the file opened in an earlier one and opens
    ''' it again; a file gone while the list shows is named in the status and leaves the list.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigners_FileRecentOpensAFileOfAnEarlierWindow()
        Dim query As String = Path.Combine(m_Folder, "items.xq")
        ' The file holds only the query text, which File > Open puts into the query box.
        File.WriteAllText(query, "//order/item")
        Dim first As New XQueryDesignerForm
        first.Show()
        AnswerFileDialog(query)
        Click(first, "mnuFileOpen")
        ' The first window is closed before the second opens, so the Recent entry the second
        ' window shows cannot come from the first window's controls.
        first.Close()
        Dim designer As New XQueryDesignerForm
        designer.Show()
        Dim fileMenu As ToolStripMenuItem = Member(Of ToolStripMenuItem)(designer, "mnuFile")
        Dim recent As ToolStripMenuItem = Member(Of ToolStripMenuItem)(designer, "mnuFileRecent")
        ' Each check shows the File menu first and hides it afterwards, so Recent is read from a
        ' freshly opened menu every time.
        fileMenu.ShowDropDown()
        ' Recent items are matched on their Tag, which holds the full path; Single fails the test
        ' if that path is listed twice or not at all.
        recent.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) CStr(i.Tag) = query).PerformClick()
        Assert.Equal("//order/item", designer.txtCommandText.Text)
        fileMenu.HideDropDown()
        fileMenu.ShowDropDown()
        ' The file is deleted while the menu is already showing, so its item is still there to
        ' click.
        File.Delete(query)
        recent.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) CStr(i.Tag) = query).PerformClick()
        Assert.Equal("The file is not found: " & query, designer.lblStatus.Text)
        fileMenu.HideDropDown()
        fileMenu.ShowDropDown()
        ' After the menu is opened again, no item carries the deleted path.
        Assert.DoesNotContain(query, recent.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) CStr(i.Tag)))
        fileMenu.HideDropDown()
    End Sub

    ''' <summary>
    ''' The Edit commands act on the focused text box, the query's when none has the focus; Find
    ''' opens 004's find window on that editor.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigners_EditCommandsAndFindActOnTheQuery()
        ' The DirectCast makes Form the array's element type so both designer types fit one array;
        ' only the XQuery designer is given data, which the Edit commands don't need.
        For Each designer As Form In {DirectCast(New XQueryDesignerForm With {.DataXML = OrdersXml}, Form), New JSonQueryDesignerForm}
            designer.Show()
            Dim box As RichTextBox = QueryBox(designer)
            ' Focus is put on the query box so the Edit commands pick it as their target.
            designer.ActiveControl = box
            box.Text = "//order/item"
            Click(designer, "mnuEditSelectAll")
            Assert.Equal(box.TextLength, box.SelectionLength)
            Click(designer, "CopyToolStripButton")
            Assert.Equal("//order/item", Clipboard.GetText())
            ' Select All selected the whole text, so Delete leaves the box empty.
            Click(designer, "QueryDeleteContextMenuItem")
            Assert.Equal("", box.Text)
            Click(designer, "mnuEditPaste")
            Click(designer, "mnuEditPaste")
            ' The second paste lands after the first; TrimEnd lets the editor's text carry
            ' trailing whitespace without failing the check.
            Assert.Equal("//order/item//order/item", box.Text.TrimEnd())
            Click(designer, "mnuEditFind")
            ' Last() takes the newest find window, because the one opened from the toolbar in the
            ' previous pass is still open.
            Dim finder As frmFindText = Application.OpenForms.OfType(Of frmFindText)().Last()
            Assert.Same(box.Parent, finder.TextEditor)
            ' Find opens the window without its replace field showing.
            Assert.False(Member(Of TextBox)(finder, "txtReplacewith").Visible)
            finder.Close()
            ' From the XPath box (a plain text box) Find goes to the query.
            designer.ActiveControl = Member(Of TextBox)(designer, "txtXPath")
            ' The XPath box has the focus, yet the Find button still attaches the window to the
            ' query editor.
            Click(designer, "FindToolStripButton")
            Assert.Same(box.Parent, Application.OpenForms.OfType(Of frmFindText)().Last().TextEditor)
        Next
    End Sub

    ''' <summary>
    ''' Insert > Symbol adds what 003's character map gives on Insert, Date the date 003's date
    ''' picker gives on OK; GUID a new GUID; Cancel adds nothing.
    ''' </summary>
    <Fact>
    Public Sub QueryDesigners_InsertSymbolDateAndGuidAddToTheQuery()
        ' Neither designer is given data; the Insert commands work without it.
        For Each designer As Form In {DirectCast(New XQueryDesignerForm, Form), New JSonQueryDesignerForm}
            designer.Show()
            Dim box As RichTextBox = QueryBox(designer)
            box.Text = "x"
            ' The answer is arranged before the click: it sets the map's character label and
            ' presses Insert as a user would.
            Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.CharacterMapForm,
                   Sub(map)
                       map.Controls.Find("lblChar", True)(0).Text = ChrW(937)
                       DirectCast(map.Controls.Find("btnInsert", True)(0), Button).PerformClick()
                   End Sub)
            Click(designer, "SymbolToolStripMenuItem")
            Assert.StartsWith("x<span", box.Text)
            ' The symbol is appended after the existing "x" as a span wrapping the numeric entity
            ' &#937;, built from the code point set in the label.
            Assert.EndsWith("&#937;</span>", box.Text)
            box.Text = "x"
            Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.InsertDateForm,
                   Sub(picker)
                       Dim calendar As MonthCalendar = AllControls(picker).OfType(Of MonthCalendar)().First()
                       ' A fixed date lets the expected text be built here; ToLongDateString makes
                       ' the check follow the current culture's long format.
                       calendar.SetDate(New Date(2026, 3, 14))
                       DirectCast(picker.Controls.Find("btnOK", True)(0), Button).PerformClick()
                   End Sub)
            Click(designer, "DateToolStripMenuItem")
            Assert.Equal("x" & New Date(2026, 3, 14).ToLongDateString(), box.Text)
            Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.InsertDateForm,
                   Sub(picker) DirectCast(picker.Controls.Find("btnCancel", True)(0), Button).PerformClick())
            Click(designer, "DateToolStripMenuItem")
            ' After Cancel the text is unchanged from the previous insert.
            Assert.Equal("x" & New Date(2026, 3, 14).ToLongDateString(), box.Text)
            ' The box is emptied so TryParse checks that the whole text is the new GUID and
            ' nothing else.
            box.Text = ""
            Click(designer, "GUIDToolStripMenuItem")
            Assert.True(Guid.TryParse(box.Text, Nothing))
        Next
    End Sub

    <Fact>
    Public Sub XQueryDesigner_DataTreeMenuExpandsCollapsesFindsAndRefreshes()
        Dim designer As New XQueryDesignerForm With {.DataXML = OrdersXml}
        designer.Show()
        Dim root As TreeNode = designer.XmlDataTree.Nodes(0)
        Click(designer, "CollapseAllXMLTreeViewContextMenu")
        Assert.False(root.IsExpanded)
        Click(designer, "ExpandAllXMLTreeViewContextMenu")
        ' Expand All reaches nested nodes: the root's second child, the second order, is expanded
        ' too.
        Assert.True(root.Nodes(1).IsExpanded)
        Click(designer, "FindXMLTreeViewContextMenu")
        Dim search As frmSearchText = Application.OpenForms.OfType(Of frmSearchText)().Single()
        search.FindText = "qty"
        search.Search()
        ' Two searches for "qty" end on the second order's qty node, so the second search moves on
        ' from the first match.
        search.Search()
        Assert.Same(root.Nodes(1).Nodes(1), designer.XmlDataTree.SelectedNode)
        search.FindText = "nowhere"
        search.Search()
        ' A search that matches nothing leaves the selection where it was.
        Assert.Same(root.Nodes(1).Nodes(1), designer.XmlDataTree.SelectedNode)
        Click(designer, "CopySelectedToolStripMenuItem")
        Assert.Equal("qty", Clipboard.GetText())
        Click(designer, "CopyNodeXMLToolStripMenuItem")
        ' Copy Selected gives the node's text, while Copy Node XML gives the element with its
        ' content.
        Assert.Equal("<qty>2</qty>", Clipboard.GetText())
        designer.DataXML = "<orders/>"
        Click(designer, "RefreshToolStripButton")
        ' Refresh rebuilds the tree from the current DataXML, so an empty orders element leaves
        ' the root with no children.
        Assert.Equal(0, designer.XmlDataTree.Nodes(0).Nodes.Count)
    End Sub

End Class
