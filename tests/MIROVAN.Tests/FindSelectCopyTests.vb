Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports Designers = MIROVAN.DataAssetDesigner

''' <summary>
''' The items joined to the code that carries them, clicked from IndigoDQM's main
''' window as a user clicks them: the trees' Find, the logs' Select, the XML results tree's Copy
''' Selected and Refresh, the data source window's Raw Data menu, Copy XPath and JSon Convert.
''' </summary>
Public Class FindSelectCopyTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "findselectcopy-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The password manager's, file package manager's and RSS window's tree Find opens the find
    ''' window on the tree: Find Next chooses each node holding the word in turn; a word no node
    ''' holds is named in its status bar.
    ''' </summary>
    <Fact>
    Public Sub TreeFind_ChoosesTheNextNodeHoldingTheWord()
        For Each join As String() In {New String() {"ManagementPasswordMenu", "trvExplorer", "TreeFindToolStripMenuItem"}, New String() {"ManagementFilePackageMenu", "ExpTree1", "FindNodeTreeViewContextMenu"}, New String() {"RssFeedsMenu", "trvFeeds", "TreeFindToolStripMenuItem"}}
            Dim window As Form = OpenedFromMain(Of Form)(join(0))
            Dim tree As TreeView = Member(Of TreeView)(window, join(1))
            Dim work As TreeNode = tree.Nodes.Add("findme Work")
            Dim home As TreeNode = work.Nodes.Add("findme Home")
            Click(window, join(2))
            Dim find As Designers.frmSearchText = Application.OpenForms.OfType(Of Designers.frmSearchText)().Last()
            find.FindText = "findme"
            find.btnFindNext.PerformClick()
            find.btnFindNext.PerformClick()
            Assert.Same(home, tree.SelectedNode)
            find.FindText = "nothing-like-this"
            find.btnFindNext.PerformClick()
            Assert.Equal("'nothing-like-this' was not found.", Member(Of ToolStripItem)(find, "ToolStripStatusLabel1").Text)
            window.Close()
        Next
    End Sub

    ''' <summary>
    ''' The message log's Select, on the file package manager's log and the backup window's (as the
    ''' main window opens it for a data source), chooses all the log's text.
    ''' </summary>
    <Fact>
    Public Sub LogSelect_ChoosesTheLogsText()
        Dim backup As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataSourceConnection = New MIROVAN.DataAssetEngine.DataSourceConnection(MIROVAN.DataEngine.Core.DataSourceTypes.Dir_To_XML, Folder)}
        backup.Show()
        For Each window As Form In {OpenedFromMain(Of Designers.FilePackageManagerForm)("ManagementFilePackageMenu"), backup}
            Dim log As Control = Member(Of Control)(window, "txtMessageLog")
            log.Text = "1/2 a.csv" & vbCrLf & "2/2 b.txt" & vbCrLf
            ClickOn(window, log, "TextSelectToolStripMenuItem")
            Dim box As RichTextBox = AllControls(log).OfType(Of RichTextBox)().Single()
            Assert.Equal(box.Text, box.SelectedText)
        Next
    End Sub

    ''' <summary>
    ''' Main window, View > Tree Results: Copy Selected takes the chosen node's text; after another
    ''' query runs, Refresh shows its results in the tree.
    ''' </summary>
    <Fact>
    Public Sub MainWindowXmlTree_CopySelectedAndRefresh()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name,Qty" & vbCrLf & "Ann,5" & vbCrLf & "Bob,2" & vbCrLf & "Cy,9" & vbCrLf)
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Dim queries As TreeView = Member(Of TreeView)(main, "DataQueriesTreeView")
        Dim node As TreeNode = queries.Nodes(0).Nodes.Add("people", "people")
        node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source)
        queries.SelectedNode = node
        main.CommandTextReport.Text = "SELECT Name FROM people.csv"
        Click(main, "ExecuteQueryToolStripButton")
        Click(main, "ViewResultsTreeMenu")
        Dim tree As TreeView = main.XmlDataTreeView
        tree.SelectedNode = tree.Nodes(0).Nodes(2).Nodes(0).Nodes(0)
        Click(main, "CopySelectedMenu")
        Assert.Equal("Cy", Clipboard.GetText())

        main.CommandTextReport.Text = "SELECT Name FROM people.csv WHERE Qty > 4"
        Click(main, "ExecuteQueryToolStripButton")
        Assert.Equal(3, tree.Nodes(0).Nodes.Count)
        Click(main, "RefreshXmlTreeViewMenu")
        Assert.Equal(2, tree.Nodes(0).Nodes.Count)
    End Sub

    ''' <summary>
    ''' File > New > Data Source, the Raw Data text's menu: Cut takes the chosen words, Undo brings
    ''' them back, Redo takes them again, Paste puts them back.
    ''' </summary>
    <Fact>
    Public Sub DataSourceRawText_UndoRedoCutPaste()
        Dim texts As New List(Of String)
        Answer(Function(f) TypeOf f Is frmDataSource,
               Sub(window)
                   Dim raw As Control = Member(Of Control)(window, "txtDataRawText")
                   Dim box As RichTextBox = AllControls(raw).OfType(Of RichTextBox)().Single()
                   raw.Text = "raw alpha beta"
                   box.Select(10, 4)
                   For Each item As String In {"TextCutToolStripMenuItem", "UndoToolStripMenuItem", "RedoToolStripMenuItem", "PasteToolStripMenuItem"}
                       ClickOn(window, raw, item)
                       texts.Add(raw.Text.Replace(vbLf, "")) ' Mono's rich text box ends a paste with a line break.
                   Next
                   texts.Add(Clipboard.GetText())
                   window.Close()
               End Sub)
        Click(AppUI.ReportingDataView, "FileNewDataSourceMenu")
        Assert.Equal({"raw alpha ", "raw alpha beta", "raw alpha ", "raw alpha beta", "beta"}, texts)
    End Sub

    ''' <summary>
    ''' The JSON query designer's Copy beside the XPath box copies the box; the XML explorer's Tools >
    ''' JSon Convert exports the opened XML as JSON through the export dialog.
    ''' </summary>
    <Fact>
    Public Sub CopyXPathAndJSonConvert()
        Dim designer As Designers.JSonQueryDesignerForm = OpenedFromMain(Of Designers.JSonQueryDesignerForm)("ToolsJsonQueryDesignerMenu")
        designer.txtXPath.Text = "//orders[qty>5]/item"
        designer.btnCopyXPath.PerformClick()
        Assert.Equal("//orders[qty>5]/item", Clipboard.GetText())

        Dim xml As String = Path.Combine(Folder, "orders.xml")
        Dim json As String = Path.Combine(Folder, "orders.json")
        File.WriteAllText(xml, "<orders><order><item>Sprocket</item></order><order><item>Nut</item></order></orders>")
        Dim explorer As Designers.XMLExplorerForm = OpenedFromMain(Of Designers.XMLExplorerForm)("ToolsXmlExplorerMenu")
        AnswerFileDialog(xml)
        Click(explorer, "OpenToolStripButton")
        Dim format As String = Nothing
        Answer(Function(f) TypeOf f Is Designers.DataExportForm,
               Sub(dialog)
                   format = Member(Of ComboBox)(dialog, "cboFormat").Text
                   Member(Of TextBox)(dialog, "txtFileName").Text = json
                   Member(Of Button)(dialog, "btnOK").PerformClick()
               End Sub)
        Click(explorer, "ToolsItemJSonConvert")
        Assert.Equal("JSON", format)
        Assert.Contains("""item"": ""Nut""", File.ReadAllText(json))
    End Sub

End Class
