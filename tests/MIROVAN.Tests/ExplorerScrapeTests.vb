Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetDesigner

''' <summary>
''' The XML explorer's and the web scraping designer's items that reach what their window, its
''' controls or the parts it references do. Test files go into a temporary folder.
''' </summary>
Public Class ExplorerScrapeTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "explorerscrape-" & Guid.NewGuid().ToString("N"))
    Private Const OrdersXml As String = "<orders><order><item>Widget</item><qty>4</qty></order><order><item>Gadget</item><qty>7</qty></order></orders>"

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>
    ''' XML explorer: Close Data Source empties the window; Insert > Symbol puts the character map's
    ''' characters, Insert > Date the date picked, at the caret; Find finds in, Select All, Copy and
    ''' Delete act on the editor's text; Validate with no document shows the reader's message; Hide
    ''' Status Bar hides it.
    ''' </summary>
    <Fact>
    Public Sub XmlExplorer_CloseDataSourceInsertSymbolAndDateAndEditItems()
        Dim explorer As New XMLExplorerForm With {.DataXML = OrdersXml}
        explorer.Show()
        explorer.btnCloseDataSource.PerformClick()
        Assert.Equal("", explorer.XmlEditor.Text)
        Assert.Equal(0, explorer.XmlDataTree.Nodes.Count)

        explorer.XmlEditor.Text = "<a></a>"
        Dim box As RichTextBox = explorer.XmlEditor.Controls.OfType(Of RichTextBox)().Single()
        box.Select(3, 0)
        Dim map As MIROVAN.ContentEditor.CharacterMapForm = Nothing
        Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.CharacterMapForm,
               Sub(f)
                   map = DirectCast(f, MIROVAN.ContentEditor.CharacterMapForm)
                   DirectCast(f.Controls.Find("btnInsert", True)(0), Button).PerformClick()
               End Sub)
        explorer.InsertSymbolToolStripButton.PerformClick()
        Assert.StartsWith("<span style=", map.SelectedChars)
        Assert.Equal("<a>" & map.SelectedChars & "</a>", explorer.XmlEditor.Text)

        box.Select(3, 0)
        Answer(Function(f) TypeOf f Is MIROVAN.ContentEditor.InsertDateForm,
               Sub(f)
                   DirectCast(f, MIROVAN.ContentEditor.InsertDateForm).SelectedDate = New Date(2024, 3, 15).ToString()
                   DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
               End Sub)
        explorer.DateTimeToolStripButton.PerformClick()
        Assert.StartsWith("<a>" & New Date(2024, 3, 15).ToLongDateString() & "<span", explorer.XmlEditor.Text)

        explorer.mnuEditFind.PerformClick()
        Dim find As frmFindText = Application.OpenForms.OfType(Of frmFindText)().Single()
        find.cboWord.Text = "span"
        find.btn_FindNext.PerformClick()
        Assert.Equal("span", box.SelectedText)
        explorer.mnuEditSelectAll.PerformClick()
        explorer.mnuEditCopy.PerformClick()
        Assert.Equal(explorer.XmlEditor.Text, Clipboard.GetText())
        explorer.DeleteToolStripButton.PerformClick()
        Assert.Equal("", explorer.XmlEditor.Text)
        explorer.ValidateToolStripButton.PerformClick()
        Assert.Equal("Root element is missing.", Member(Of Label)(explorer, "_lblStatus").Text)
        explorer.mnuViewHideStatusBar.PerformClick()
        Assert.False(explorer.StatusBarStrip.Visible)
    End Sub

    ''' <summary>
    ''' XML explorer: File > Recent lists a file opened, in a new window too, and opens it; a file
    ''' gone since is not opened.
    ''' </summary>
    <Fact>
    Public Sub XmlExplorer_RecentOpensAFileOpenedBefore()
        Dim file As String = Path.Combine(m_Folder, "orders.xml")
        IO.File.WriteAllText(file, OrdersXml)
        Dim first As New XMLExplorerForm
        first.Show()
        AnswerFileDialog(file)
        first.mnuFileOpen.PerformClick()
        first.Close()

        Dim explorer As New XMLExplorerForm
        explorer.Show()
        explorer.mnuFile.ShowDropDown()
        Dim recent As ToolStripItem = explorer.mnuFileRecent.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = file)
        explorer.mnuFile.HideDropDown()
        recent.PerformClick()
        Assert.Equal(OrdersXml, explorer.XmlEditor.Text)
        Assert.Equal("orders", explorer.XmlDataTree.Nodes(0).Text)

        IO.File.Delete(file)
        recent.PerformClick()
        Assert.Equal("The file is not found: " & file, explorer.FileNameStatusLabel.Text)
    End Sub

    ''' <summary>
    ''' Web scraping designer: the tool bar's XQuery Designer and Data > Open XQuery run the tree's
    ''' XPath in the XQuery designer; Close Web Page empties the page, after which XQuery Designer
    ''' opens nothing; Hide Status Bar hides the status bar.
    ''' </summary>
    <Fact>
    Public Sub WebScraping_XQueryDesignerRunsTheXPathAndCloseWebPageEmptiesThePage()
        Dim pages As New Dictionary(Of String, String) From {
            {"/parts.html", "<html><body><table><tr><td>Sprocket</td><td>6</td></tr><tr><td>Nut</td><td>9</td></tr></table></body></html>"}}
        EngineDesignersTests.WithWebServer(pages,
            Sub(address)
                Dim designer As New WebscrapeDesignForm
                designer.Show()
                designer.cboURL.Text = address & "parts.html"
                designer.btnExecute.PerformClick()
                designer.txtHTMLXPath.Text = "//tr/td[1]"
                designer.XQueryDesignerToolStripButton.PerformClick()
                Dim xquery = Application.OpenForms.OfType(Of XQueryDesignerForm)().Single()
                Assert.Equal("//tr/td[1]", xquery.txtCommandText.Text)
                Assert.Equal("2 item(s) returned.", xquery.lblStatus.Text)
                xquery.Close()
                designer.mnuDataOpenXQuery.PerformClick()
                Assert.Contains("Sprocket", Application.OpenForms.OfType(Of XQueryDesignerForm)().Single().ResultXML)
                Application.OpenForms.OfType(Of XQueryDesignerForm)().Single().Close()

                designer.btnCloseWebPage.PerformClick()
                Assert.Equal("", designer.XmlDataResults.Text)
                Assert.Equal(0, designer.XmlDataTree.Nodes.Count)
                designer.XQueryDesignerToolStripButton.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of XQueryDesignerForm)())
                designer.mnuViewHideStatusBar.PerformClick()
                Assert.False(designer.StatusBarStrip.Visible)
            End Sub)
    End Sub

End Class
