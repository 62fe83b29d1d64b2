Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' The main window of IndigoDQM (frmDataAdmin), opened as the program's start opens it, driven
''' through its own menus, tool bar and buttons.
''' </summary>
Public Class DataAdminWindowTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Main is the frmDataAdmin that AppUI.ShowDataAdmin opens. Every Member and Click lookup reads
    ''' from it, and Dispose closes it after every other window.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin
    ''' <summary>
    ''' The folder name carries a fresh GUID, so files one test writes are never seen by another.
    ''' Dispose removes it with everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dataadmin-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so the main window is opened afresh
    ''' before every test.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, because closing a form removes it from
        ' Application.OpenForms while the loop is walking it. Dialogs a test left open close
        ' before the main window does.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>A member of the window (its controls and menu items are Friend).</summary>
    Private Function Member(Of T)(ByVal name As String) As T
        ' The lookup is by property name, so the name must match a property of frmDataAdmin. For
        ' an unknown name GetProperty gives Nothing and the call on it throws. DirectCast throws
        ' when the value is not a T. Either way the test fails.
        Return DirectCast(GetType(frmDataAdmin).GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Main), T)
    End Function

    Private Overloads Sub Click(ByVal name As String)
        ' Only ToolStripItems, that is menu items and tool bar buttons, go through Click. Plain
        ' Buttons are clicked through Member(Of Button).PerformClick.
        Member(Of ToolStripItem)(name).PerformClick()
    End Sub

    Private Function OpenedForm(Of T As Form)() As T
        ' LastOrDefault takes the most recently opened form of type T, or Nothing when none is
        ' open.
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    <Fact>
    Public Sub TheStartOpensTheStoreIntoTheExplorerTreesAndTheDataStoreGrid()
        Dim store = AppData.DataAssetStore

        Assert.Same(store, Main.DataAssetStore)
        Assert.Same(store, Member(Of Object)("MainPropertyGrid").SelectedObject)
        ' The three arrays line up by index: tree i must have one root named roots(i), with one
        ' child node for each item of lists(i).
        Dim trees = {"DataQueriesTreeView", "DataSourcesTreeView", "DataReportsTreeView", "DataExecutionPlansTreeView", "DataOutputsTreeView"}
        Dim roots = {MIROVAN.DataAssetEngine.DataStore.DataQueryRootName, MIROVAN.DataAssetEngine.DataStore.DataSourceRootName, MIROVAN.DataAssetEngine.DataStore.DataReportRootName, MIROVAN.DataAssetEngine.DataStore.DataExecutionPlansRootName, MIROVAN.DataAssetEngine.DataStore.DataOutputsRootName}
        Dim lists As IEnumerable() = {store.DataCommandQueries, store.DataSources, store.DataReports, store.DataExecutionPlans, store.DataOutputs}
        Dim count As Integer = 0
        For i As Integer = 0 To trees.Length - 1
            Dim tree = Member(Of TreeView)(trees(i))
            Assert.Equal(roots(i), tree.Nodes.Cast(Of TreeNode)().Single().Text)
            ' A list that is Nothing counts as zero items. For example, 3 queries and 2 sources
            ' with nothing else give a count of 5, so the label must read "5 Items".
            Dim items As Integer = If(lists(i) Is Nothing, 0, lists(i).Cast(Of Object)().Count())
            Assert.Equal(items, tree.Nodes(0).Nodes.Count)
            count += items
        Next
        Assert.Equal(count & " Items", Member(Of ToolStripItem)("ItemCountStatusLabel").Text)
        Assert.Empty(Application.OpenForms.OfType(Of frmLoadingProgress)())
    End Sub

    <Fact>
    Public Sub ReloadShowsTheLoadingWindowWhileTheStoreLoadsAndRefreshShowsItsItems()
        Dim store = AppData.DataAssetStore
        Dim seen As New List(Of String)
        ' The handler runs on each LoadProgress event and records the titles of the loading
        ' windows visible at that moment. So seen holds what showed during the load, not after it.
        Dim onProgress As MIROVAN.DataAssetEngine.DataStore.LoadProgressEventHandler =
            Sub(sender, e) seen.AddRange(Application.OpenForms.OfType(Of frmLoadingProgress)().Where(Function(f) f.Visible).Select(Function(f) f.ProgressTitle.Text))
        AddHandler store.LoadProgress, onProgress
        Try
            Click("ReloadToolStripButton")
        Finally
            ' The handler is removed even if the click throws, so the store does not keep calling
            ' into this test after it ends.
            RemoveHandler store.LoadProgress, onProgress
        End Try
        Assert.NotEmpty(seen)
        Assert.All(seen, Sub(title) Assert.Equal("Loading Data Store", title))
        ' The titles must have been seen, each equal to "Loading Data Store", and no loading
        ' window may remain once Reload returns.
        Assert.Empty(Application.OpenForms.OfType(Of frmLoadingProgress)())

        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "people by age"}
        ' The query is added straight to the store's list, so it reaches the tree only when
        ' Refresh rebuilds it. The node is then found by Tag, which must be this same object.
        store.DataCommandQueries.Add(query)
        Try
            Click("RefreshToolStripButton")

            Dim node = Member(Of TreeView)("DataQueriesTreeView").Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Tag Is query)
            Assert.Equal("people by age", node.Text)
            ' The status label must equal the sum of the store's five counts followed by " Items".
            Assert.Equal(store.DataQueryCount + store.DataSourceCount + store.DataReportCount + store.DataExecutionPlansCount + store.DataOutputCount & " Items", Member(Of ToolStripItem)("ItemCountStatusLabel").Text)
        Finally
            ' AppData.DataAssetStore is shared by every test, so the added query is taken out
            ' again in Finally.
            store.DataCommandQueries.Remove(query)
        End Try
    End Sub

    <Fact>
    Public Sub SaveKeepsTheQueryInTheStoreAndDeleteTakesItOut()
        Dim store = AppData.DataAssetStore
        ' The GUID keeps the name unique among queries already saved in the store, so Single finds
        ' just this node.
        Dim name As String = "people " & Guid.NewGuid().ToString("N")
        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, Path.Combine(Folder, "people.csv")) With {.QueryName = name}
        store.DataCommandQueries.Add(query)
        Click("RefreshToolStripButton")
        Dim tree = Member(Of TreeView)("DataQueriesTreeView")
        tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
        ' The text typed in the query box is what Save stores on the selected query. Reload then
        ' reads the query back from the store, so the check below sees the saved value.
        Member(Of Control)("CommandTextReport").Text = "SELECT Name FROM people.csv"

        Click("FileSaveMenu")
        Click("ReloadToolStripButton")

        Dim saved = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
        Assert.Equal("SELECT Name FROM people.csv", DirectCast(saved.Tag, MIROVAN.DataAssetEngine.DataCommandQuery).CommandText)

        tree.SelectedNode = saved
        ' The Yes answer is arranged before the delete click, so it is in place if that click asks
        ' for confirmation.
        AnswerMessageBox("Yes")
        Click("TreeContextDeleteMenu")
        ' A save after the delete doesn't bring the deleted query back.
        Click("FileSaveMenu")
        Click("ReloadToolStripButton")

        Assert.DoesNotContain(tree.Nodes(0).Nodes.Cast(Of TreeNode)(), Function(n) n.Text = name)
    End Sub

    <Fact>
    Public Sub TheViewResultsItemsBringUpTheirPages()
        Dim pages = Member(Of TabControl)("ResultsTabControl")
        ' Each pair holds a menu item name and the name of the tab page that item must select in
        ' ResultsTabControl.
        For Each pair In {({"ViewResultsXmlMenu", "XmlResultsTabPage"}), ({"ViewResultsCsvMenu", "CsvResultsTabPage"}), ({"ViewResultsJsonMenu", "JsonResultsTabPage"}), ({"ViewResultsRssMenu", "RssResultsTabPage"}), ({"ViewResultsHtmlMenu", "HtmlResultsTabPage"}), ({"ViewDataReportMenu", "DataReportTabPage"}), ({"ViewResultsDataMenu", "DataResultsTabPage"})}
            Click(pair(0))
            Assert.Equal(pair(1), pages.SelectedTab.Name)
        Next
    End Sub

    <Fact>
    Public Sub ClearResultsEmptiesTheResultsAndMessagesAndKeepsTheQuery()
        Dim query = Member(Of Control)("CommandTextReport")
        Dim messages = Member(Of Control)("MessageLogTextEditor")
        query.Text = "SELECT * FROM people.csv"
        messages.Text = "an earlier message"
        ' PeopleTable gives the binding source two rows, so clearing has something to empty.
        Member(Of BindingSource)("DataBindingSource").DataSource = PeopleTable()

        Click("mnuDataClearResults")

        Assert.Equal("SELECT * FROM people.csv", query.Text)
        ' Clearing sets the message log to "", the binding source to Nothing and the row label to
        ' "0 Rows". The query text stays as typed.
        Assert.Equal("", messages.Text)
        Assert.Null(Member(Of BindingSource)("DataBindingSource").DataSource)
        Assert.Equal("0 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
    End Sub

    <Fact>
    Public Sub ExportGridCsvWritesTheGridsRowsToTheFileTheSaveDialogNames()
        Member(Of BindingSource)("DataBindingSource").DataSource = PeopleTable()
        Dim target As String = Path.Combine(Folder, "people-out.csv")
        ' The answer for the save dialog is arranged before the export click opens it.
        AnswerFileDialog(target)

        Click("FileExportGridCsvMenu")

        ' Each field is quoted and an inner quote is doubled. The name Bob "B" is written as "Bob
        ' ""B""", and the integer 31 as "31".
        Assert.Equal({"""Name"",""Age""", """Ann"",""31""", """Bob """"B"""""",""42"""}, File.ReadAllLines(target))
    End Sub

    <Fact>
    Public Sub ExportResultsWritesTheExecutedQuerysResultsAsJsonAndXlsx()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name,Age" & vbLf & "Ann,31" & vbLf & "Bob,42" & vbLf)
        ' The query keeps rows with Age above 40, so only Bob should reach the exports. Ann's
        ' absence from the JSON shows the filter ran before the export.
        ChooseQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source, "SELECT Name FROM people.csv WHERE Age > 40")
        Click("ExecuteQueryToolStripButton")
        Dim json As String = Path.Combine(Folder, "out.json")
        AnswerFileDialog(json)

        Click("ExportResultsJsonToolStripButton")

        Dim text As String = File.ReadAllText(json)
        Assert.Contains("Bob", text)
        Assert.DoesNotContain("Ann", text)

        Dim xlsx As String = Path.Combine(Folder, "out.xlsx")
        AnswerFileDialog(xlsx)
        Click("FileExportXlsxMenu")

        Using book As New ClosedXML.Excel.XLWorkbook(xlsx)
            ' Row 1 of the first worksheet holds the header, so Bob, the only result row, is at
            ' cell (2, 1).
            Assert.Equal("Bob", book.Worksheet(1).Cell(2, 1).GetString())
        End Using
    End Sub

    <Fact>
    Public Sub ExportWithNoResultsSaysSoAndAsksForNoFile()
        ' Nothing has run yet, so there are no results. The export writes its message to the log
        ' and opens no file dialog.
        Click("DataGridContextExportJsonMenu")

        Assert.Contains("There are no results to export", Member(Of Control)("MessageLogTextEditor").Text)
        ' Open file dialogs are detected by a type name that contains "CommonDialog".
        Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().FullName.Contains("CommonDialog")))
    End Sub

    <Fact>
    Public Sub OpenCsvReadsTheChosenFileIntoTheCsvPane()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name,Age" & vbLf & "Ann,31" & vbLf & "Bob,42" & vbLf)
        AnswerFileDialog(source)

        Click("ViewResultsCsvMenu")
        Member(Of Button)("OpenCsvButton").PerformClick()

        ' The CSV pane must hold the file's text exactly, line breaks included.
        Assert.Equal(File.ReadAllText(source), Member(Of Control)("CsvDataResultsWrapper").Text)
    End Sub

    <Fact>
    Public Sub EditOpensTheQueryChosenInTheTreeInTheQueryDesigner()
        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery
        Dim tree = Member(Of TreeView)("DataQueriesTreeView")
        ' Assert.Same below needs the designer to receive the very object in the selected node's
        ' Tag, not a copy.
        Dim node = tree.Nodes(0).Nodes.Add("people", "people")
        node.Tag = query
        tree.SelectedNode = node

        Click("EditToolStripButton")

        Assert.Same(query, OpenedForm(Of MIROVAN.DataAssetDesigner.DataQueryDesignerForm)().DataCommand)
    End Sub

    <Fact>
    Public Sub EncryptTextOpensTheEncryptionToolWithTheQueryText()
        Member(Of Control)("CommandTextReport").Text = "SELECT secret FROM people"

        Click("EncryptTextMenu")

        ' The encryption tool's DataContent must be the query box text as it was when the item was
        ' clicked.
        Assert.Equal("SELECT secret FROM people", OpenedForm(Of MIROVAN.DataEncryptTool.EncrypterForm)().DataContent)
    End Sub

    <Fact>
    Public Sub FindInTheTreeSelectsTheNextNodeThatHoldsTheWords()
        Dim tree = Member(Of TreeView)("DataQueriesTreeView")
        ' Two of the names contain "people" in lower case, while the search text is "PEOPLE", so
        ' the match must ignore case. Each Search moves on to the next matching node after the
        ' selected one.
        For Each name In {"orders", "people by age", "people by name"}
            tree.Nodes(0).Nodes.Add(name, name)
        Next

        Click("TreeFindMenu")
        Dim find = OpenedForm(Of MIROVAN.DataAssetDesigner.frmSearchText)()
        find.FindText = "PEOPLE"
        find.Search()
        Assert.Equal("people by age", tree.SelectedNode.Text)
        find.Search()
        Assert.Equal("people by name", tree.SelectedNode.Text)
    End Sub

    <Fact>
    Public Sub ConnectMakesTheDialogsConnectionTheQueryBoxsSource()
        Dim file As String = Path.Combine(Folder, "people.csv")
        IO.File.WriteAllText(file, "Name,Age" & vbLf & "Ann,31" & vbLf & "Bob,42" & vbLf)
        ' The connection dialog is modal, so Click does not return until it closes. This timer
        ' ticks on the UI thread inside that dialog's loop, finds the dialog, fills it in and
        ' stops itself, so it answers only once.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.OfType(Of MIROVAN.DataConnect.DataConnectionForm)().LastOrDefault()
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim types = AllControls(dialog).OfType(Of ComboBox)().Single()
                ' The type is picked by the item whose text is "CSV". FindIndex gives -1 if no
                ' item has that text.
                types.SelectedIndex = types.Items.Cast(Of Object)().ToList().FindIndex(Function(t) t.ToString() = "CSV")
                AllControls(dialog).OfType(Of TextBox)().Single().Text = file
                AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub
        timer.Start()

        Click("ConnectToolStripButton")
        Member(Of Control)("CommandTextReport").Text = "SELECT Name FROM people.csv"
        Click("ExecuteQueryToolStripButton")

        ' The file holds two data rows, so the label must read "2 Rows".
        Assert.Equal("2 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
    End Sub

    <Theory>
    <InlineData("ToolsXQueryDesignerMenu", GetType(MIROVAN.DataAssetDesigner.XQueryDesignerForm))>
    <InlineData("ToolsJsonQueryDesignerMenu", GetType(MIROVAN.DataAssetDesigner.JSonQueryDesignerForm))>
    <InlineData("ToolsWebScrapingDesignerMenu", GetType(MIROVAN.DataAssetDesigner.WebscrapeDesignForm))>
    <InlineData("ToolsXmlExplorerMenu", GetType(MIROVAN.DataAssetDesigner.XMLExplorerForm))>
    <InlineData("ToolsDataViewEditorMenu", GetType(MIROVAN.DataAssetDesigner.DataViewForm))>
    <InlineData("ToolsTextComparerMenu", GetType(MIROVAN.ContentEditor.TextComparerFilesForm))>
    <InlineData("ManagementFilePackageMenu", GetType(MIROVAN.DataAssetDesigner.FilePackageManagerForm))>
    <InlineData("ManagementPasswordMenu", GetType(MIROVAN.DataAssetDesigner.PasswordManagementForm))>
    <InlineData("ToolsReportViewerMenu", GetType(MIROVAN.DataAssetDesigner.ReportViewerDialog))>
    <InlineData("FilePropertiesMenu", GetType(frmPropertiesPage))>
    <InlineData("NewToolStripButton", GetType(MIROVAN.DataAssetDesigner.DataQueryDesignerForm))>
    <InlineData("HelpLicenseInfoMenu", GetType(LicenseDialog.LicenseForm))>
    Public Sub TheToolItemsOpenTheirWindows(ByVal item As String, ByVal window As Type)
        Click(item)

        ' Visible is checked as well, so a window that is created but never shown does not pass.
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.GetType() Is window AndAlso f.Visible)
    End Sub

    ''' <summary>
    ''' The user chooses a query of the store, on its data source, in the Queries tree (as the store
    ''' fills it), and types its command in the query box.
    ''' </summary>
    Private Sub ChooseQuery(ByVal type As MIROVAN.DataEngine.Core.DataSourceTypes, ByVal connection As String, ByVal command As String)
        Dim tree = Member(Of TreeView)("DataQueriesTreeView")
        ' The node goes under the root of the Queries tree. Selecting it makes its query the one
        ' Execute runs, with the command typed below.
        Dim node = tree.Nodes(0).Nodes.Add("people", "people")
        node.Tag = New MIROVAN.DataAssetEngine.DataCommandQuery(type, connection)
        tree.SelectedNode = node
        Member(Of Control)("CommandTextReport").Text = command
    End Sub

    <Theory>
    <InlineData(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, "people.csv", "Name,Age|Ann,31|Bob,42|Cy,27", "SELECT * FROM people.csv")>
    <InlineData(MIROVAN.DataEngine.Core.DataSourceTypes.XML, "people.xml", "<people><person><Name>Ann</Name></person><person><Name>Bob</Name></person><person><Name>Cy</Name></person></people>", "/people/person")>
    <InlineData(MIROVAN.DataEngine.Core.DataSourceTypes.JSon, "people.json", "{'person':[{'Name':'Ann'},{'Name':'Bob'},{'Name':'Cy'}]}", "SELECT Name FROM person")>
    Public Sub ExecuteRunsTheChosenQueryOnItsSourceAndFillsTheResultPages(ByVal type As MIROVAN.DataEngine.Core.DataSourceTypes, ByVal name As String, ByVal text As String, ByVal command As String)
        Dim source As String = Path.Combine(Folder, name)
        ' In the test data "|" stands for a line break and "'" for a double quote. For example,
        ' "Name,Age|Ann,31" becomes two lines, and the JSON text gets real double quotes.
        File.WriteAllText(source, text.Replace("|", vbLf).Replace("'", """"))
        ChooseQuery(type, source, command)

        Click("ExecuteQueryToolStripButton")

        ' Each source holds Ann, Bob and Cy, so every type must give 3 rows in that order. The
        ' results must then fill the grid, the XML, CSV and JSON panes, and an XML schema that
        ' names the Name column.
        Assert.Equal("3 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
        Dim table = DirectCast(Member(Of BindingSource)("DataBindingSource").DataSource, DataTable)
        Assert.Equal({"Ann", "Bob", "Cy"}, table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Name"))))
        Dim grid As DataGridView = Member(Of DataGridView)("DataTableResultsGrid")
        Assert.Equal(3, grid.Rows.Count)
        Assert.Contains("<Name>Bob</Name>", Member(Of Control)("XmlDataResultsControl").Text)
        Assert.Contains("Cy", Member(Of Control)("CsvDataResultsWrapper").Text)
        Assert.Contains("""Ann""", Member(Of Control)("JsonDataResultsReport").Text)
        Assert.Contains("Name", Member(Of Control)("XmlDataSchemaControl").Text)
        Assert.Contains(":schema", Member(Of Control)("XmlDataSchemaControl").Text)
    End Sub

    <Fact>
    Public Sub ExecuteRunsTheQueryBoxOnTheDataSourceChosenInTheSourcesTree()
        Dim file As String = Path.Combine(Folder, "people.csv")
        IO.File.WriteAllText(file, "Name,Age" & vbLf & "Ann,31" & vbLf & "Bob,42" & vbLf)
        ' The Data Sources tab is selected first, so Execute takes its source from the Sources
        ' tree's selected node instead of from a query.
        Member(Of TabControl)("ExplorerTabControl").SelectedTab = Member(Of TabPage)("DataSourcesTabPage")
        Dim tree = Member(Of TreeView)("DataSourcesTreeView")
        Dim node = tree.Nodes(0).Nodes.Add("people", "people")
        node.Tag = New MIROVAN.DataAssetEngine.DataSourceConnection(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, file)
        tree.SelectedNode = node
        Member(Of Control)("CommandTextReport").Text = "SELECT Name FROM people.csv WHERE Age > 40"

        Click("ExecuteQueryToolStripButton")

        ' Only Bob has an Age above 40, hence "1 Rows".
        Assert.Equal("1 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
        Assert.Contains("<Name>Bob</Name>", Member(Of Control)("XmlDataResultsControl").Text)
    End Sub

    <Fact>
    Public Sub ExecuteRunsSqlOnAPostgreSQLTable()
        ' An 8-character GUID suffix gives each run its own table. Finally drops it and closes the
        ' connection even when an assertion fails.
        Dim table As String = "people_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New MIROVAN.DataEngine.Core.DataAccessLayer(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, EngineQueriesTests.PostgreConnection)
        dal.ExecuteNonQuery("CREATE TABLE " & table & " (name VARCHAR(20)); INSERT INTO " & table & " VALUES ('Ann'), ('Bob')")
        Try
            ' The same connection string creates the table and serves as the query's connection,
            ' so the query reads the table just made.
            ChooseQuery(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, EngineQueriesTests.PostgreConnection, "SELECT name FROM " & table & " ORDER BY name")

            Click("DataExecuteMenu")

            Assert.Equal("2 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
            Assert.Contains("<name>Bob</name>", Member(Of Control)("XmlDataResultsControl").Text)
        Finally
            dal.ExecuteNonQuery("DROP TABLE " & table)
            dal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyOrBrokenQueryShowsItsErrorInMessages()
        Dim source As String = Path.Combine(Folder, "people.csv")
        File.WriteAllText(source, "Name" & vbLf & "Ann" & vbLf)
        ' An empty command must fail visibly: the output moves to the Message Log tab with some
        ' text in it, and the row count stays at "0 Rows".
        ChooseQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source, "")
        Dim messages = Member(Of Control)("MessageLogTextEditor")

        Click("ExecuteQueryToolStripButton")

        Assert.Equal("MessageLogTabPage", Member(Of TabControl)("OutputTabControl").SelectedTab.Name)
        Assert.NotEqual("", messages.Text.Trim())
        Assert.Equal("0 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)

        ' Clearing first empties the log, so any text found after DataCheckMenu comes from
        ' checking "SELEC broken" alone.
        Click("mnuDataClearResults")
        Member(Of Control)("CommandTextReport").Text = "SELEC broken"
        Click("DataCheckMenu")

        Assert.NotEqual("", messages.Text.Trim())
        Assert.DoesNotContain("Check passed", messages.Text)
    End Sub

    ''' <summary>
    ''' Runs the steps in order, as a user takes them, each once its window is there (a step may
    ''' open a dialog; the next steps then run inside it). After a minute the open windows close.
    ''' </summary>
    Private Sub RunSteps(ByVal ParamArray steps As Tuple(Of Func(Of Boolean), Action)())
        ' One stopwatch is started for the whole queue and handed to every timer that follows, so
        ' the 60-second limit covers all the steps together.
        RunSteps(New Queue(Of Tuple(Of Func(Of Boolean), Action))(steps), Stopwatch.StartNew())
    End Sub

    ''' <summary>
    ''' Each tick looks only at the step at the head of the queue. That step's ready check must
    ''' return True before its action runs, so steps never run out of order or twice.
    ''' </summary>
    Private Sub RunSteps(ByVal queue As Queue(Of Tuple(Of Func(Of Boolean), Action)), ByVal clock As Stopwatch)
        ' A timer of its own for the steps after each one: a step that opens a dialog waits in it.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                If queue.Count = 0 Then
                    timer.Stop()
                ElseIf clock.Elapsed.TotalSeconds > 60 Then
                    timer.Stop()
                    For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Main).ToList()
                        form.Close()
                    Next
                ElseIf queue.Peek().Item1.Invoke() Then
                    timer.Stop()
                    Dim act As Action = queue.Dequeue().Item2
                    ' The next timer starts before the action runs, because the action may open a
                    ' modal dialog and not return until it closes. The new timer ticks inside that
                    ' dialog and drives the steps that follow.
                    RunSteps(queue, clock)
                    act.Invoke()
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Step only pairs a ready check with its action, as the Tuple that RunSteps queues.
    ''' </summary>
    Private Shared Function [Step](ByVal ready As Func(Of Boolean), ByVal act As Action) As Tuple(Of Func(Of Boolean), Action)
        Return Tuple.Create(ready, act)
    End Function

    ''' <summary>A Friend control of a window.</summary>
    Private Shared Function Part(Of T)(ByVal window As Form, ByVal name As String) As T
        ' This is the same reflection lookup as Member, for any window. It fails the same way on
        ' an unknown name or a wrong type.
        Return DirectCast(window.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(window), T)
    End Function

    ''' <summary>The caption and the text of a message box (Mono draws its text).</summary>
    Private Shared Function MessageBoxText(ByVal box As Form) As String
        Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' When the form has no msgbox_text field, only the caption followed by ": " is returned.
        Return box.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(box)))
    End Function

    Private Shared Function MessageBoxOpen() As Form
        ' Message boxes are found by a type name that contains "MessageBox". The newest one is
        ' taken, and Nothing is returned when none is open.
        Return Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
    End Function

    ''' <summary>Chooses the type and types the file in the connection dialog, then presses OK.</summary>
    Private Shared Sub AnswerConnectionDialog(ByVal type As String, ByVal file As String)
        ' Last throws when no connection dialog is open. Callers run this only after their ready
        ' check has seen the dialog.
        Dim dialog As Form = Application.OpenForms.OfType(Of MIROVAN.DataConnect.DataConnectionForm)().Last()
        Dim types = AllControls(dialog).OfType(Of ComboBox)().Single()
        types.SelectedIndex = types.Items.Cast(Of Object)().ToList().FindIndex(Function(t) t.ToString() = type)
        AllControls(dialog).OfType(Of TextBox)().Single().Text = file
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    <Fact>
    Public Sub NewDataSourceDefinesACsvSourceTestsItsFileAndKeepsItInTheStore()
        Dim file As String = Path.Combine(Folder, "people.csv")
        IO.File.WriteAllText(file, "Name,Age" & vbLf & "Ann,31" & vbLf & "Bob,42" & vbLf)
        Dim name As String = "people " & Guid.NewGuid().ToString("N")
        Dim window As frmDataSource = Nothing
        Dim answer As String = Nothing
        Dim placedOn As Form = Nothing
        ' The steps wait for the data source window, name the source and open the connection
        ' dialog. Next they answer that dialog with CSV and the file, and test the connection once
        ' the file shows in the connection string box. Finally they read and dismiss the result
        ' box and press OK.
        RunSteps(
            [Step](Function() OpenedForm(Of frmDataSource)() IsNot Nothing AndAlso OpenedForm(Of frmDataSource)().Visible,
                   Sub()
                       window = OpenedForm(Of frmDataSource)()
                       ' The window holding the test button is kept, so Assert.Same can show the
                       ' button lies on the same window the steps drove.
                       placedOn = Part(Of Button)(window, "btnTestConnection").FindForm()
                       window.txtName.Text = name
                       Part(Of Button)(window, "btnEditConnection").PerformClick()
                   End Sub),
            [Step](Function() Application.OpenForms.OfType(Of MIROVAN.DataConnect.DataConnectionForm)().Any(), Sub() AnswerConnectionDialog("CSV", file)),
            [Step](Function() window.txtConnectionString.Text = file, Sub() Part(Of Button)(window, "btnTestConnection").PerformClick()),
            [Step](Function() MessageBoxOpen() IsNot Nothing,
                   Sub()
                       answer = MessageBoxText(MessageBoxOpen())
                       AllControls(MessageBoxOpen()).OfType(Of Button)().First().PerformClick()
                   End Sub),
            [Step](Function() MessageBoxOpen() Is Nothing, Sub() window.cmdOK.PerformClick()))

        ' The steps are queued before this click because the data source window is modal. The
        ' click returns only after cmdOK closes it, so the values read in the steps are ready for
        ' the asserts.
        Click("FileNewDataSourceMenu")
        Try
            Assert.Same(window, placedOn)
            Assert.Equal("CSV", window.txtType.Text)
            Assert.Equal("Test Connection: Test Connection Succeeded", answer)
            Click("ReloadToolStripButton")
            Dim node = Member(Of TreeView)("DataSourcesTreeView").Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
            Dim source = DirectCast(node.Tag, MIROVAN.DataAssetEngine.DataSourceConnection)
            Assert.Equal(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, source.DataSourceType)
            Assert.Equal(file, source.ConnectionString)
        Finally
            ' The source was saved into the shared store, so Finally deletes it by name.
            AppData.DataAssetStore.DeleteDataSource(name)
        End Try
    End Sub

    <Fact>
    Public Sub TestConnectionOfAMissingFileShowsTheErrorBoxAndCancelKeepsNothing()
        Dim file As String = Path.Combine(Folder, "missing.csv")
        ' The count taken before the dialog opens lets the last assert show that Cancel added no
        ' source.
        Dim count As Integer = AppData.DataAssetStore.DataSources.Count
        Dim window As frmDataSource = Nothing
        Dim texts As String() = Nothing
        RunSteps(
            [Step](Function() OpenedForm(Of frmDataSource)() IsNot Nothing AndAlso OpenedForm(Of frmDataSource)().Visible,
                   Sub()
                       window = OpenedForm(Of frmDataSource)()
                       Part(Of Button)(window, "btnEditConnection").PerformClick()
                   End Sub),
            [Step](Function() Application.OpenForms.OfType(Of MIROVAN.DataConnect.DataConnectionForm)().Any(), Sub() AnswerConnectionDialog("CSV", file)),
            [Step](Function() window.txtConnectionString.Text = file, Sub() Part(Of Button)(window, "btnTestConnection").PerformClick()),
            [Step](Function() OpenedForm(Of frmError)() IsNot Nothing,
                   Sub()
                       Dim box As frmError = OpenedForm(Of frmError)()
                       ' The error window's three group boxes hold, in order, the title, the
                       ' summary and the details. The first control of each carries that text.
                       texts = {"GroupBox1", "GroupBox2", "GroupBox3"}.Select(Function(g) Part(Of GroupBox)(box, g).Controls(0).Text).ToArray()
                       box.Close()
                   End Sub),
            [Step](Function() OpenedForm(Of frmError)() Is Nothing, Sub() window.cmdCancel.PerformClick()))

        Click("NewDataSourceMenu")

        Assert.Equal("Data Connection Test Failed", texts(0))
        Assert.Equal("There was an error connecting to the Data Source using the Connection String", texts(1))
        Assert.Contains("The Connection String is: " & file, texts(2))
        Assert.Contains("does not exist", texts(2))
        Assert.Equal(count, AppData.DataAssetStore.DataSources.Count)
    End Sub

    <Fact>
    Public Sub TestConnectionOpensAPostgreSQLSourceAndShowsTheServersRefusal()
        Dim source As New MIROVAN.DataAssetEngine.DataSourceConnection(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, EngineQueriesTests.PostgreConnection)
        Dim answer As String = Nothing
        Dim details As String = Nothing
        Using window As New frmDataSource With {.DataSource = source}
            ' The window is shown modeless with Main as owner, so this code keeps running. Setting
            ' DataSource fills the server box from the source's connection string.
            window.Show(Main)
            Assert.Equal("127.0.0.1", window.txtServerName.Text)
            ' The answer is queued before the click that shows the box, because that click returns
            ' only after the box closes.
            RunSteps([Step](Function() MessageBoxOpen() IsNot Nothing,
                            Sub()
                                answer = MessageBoxText(MessageBoxOpen())
                                AllControls(MessageBoxOpen()).OfType(Of Button)().First().PerformClick()
                            End Sub))
            Part(Of Button)(window, "btnTestConnection").PerformClick()
            Assert.Equal("Test Connection: Test Connection Succeeded", answer)

            ' The window still holds this same source object, so the wrong password set here is
            ' what the second test uses. The server's refusal must mention the password.
            source.ConnectionString = EngineQueriesTests.PostgreConnection.Replace("Password=mirovan", "Password=wrong")
            RunSteps([Step](Function() OpenedForm(Of frmError)() IsNot Nothing,
                            Sub()
                                details = Part(Of GroupBox)(OpenedForm(Of frmError)(), "GroupBox3").Controls(0).Text
                                OpenedForm(Of frmError)().Close()
                            End Sub))
            Part(Of Button)(window, "btnTestConnection").PerformClick()
            Assert.Contains("password", details)
        End Using
    End Sub

    Private Shared Function PeopleTable() As DataTable
        Dim table As New DataTable("people")
        table.Columns.Add("Name")
        table.Columns.Add("Age", GetType(Integer))
        table.Rows.Add("Ann", 31)
        ' The embedded quotes in Bob's name exercise the doubling of quotes in the CSV export.
        table.Rows.Add("Bob ""B""", 42)
        Return table
    End Function

    <Fact>
    Public Sub DataStoresShowsTheStoresConnectionAndOkKeepsTheChangedOne()
        ' gDefaultDatasourceConnStr is global state, so its old value is kept here and restored in
        ' Finally.
        Dim was As String = gDefaultDatasourceConnStr
        Dim changed As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan;Timeout=7"
        Dim shown As String = Nothing, shownType As String = Nothing
        Try
            ' The menu item and the tool button each get a timer of their own and open the same
            ' settings window. The second pass reads back what the first pass stored, so shown
            ' ends equal to changed.
            For Each item In {"ToolsDataStoresMenu", "DataStoresToolStripButton"}
                Dim timer As New Timer With {.Interval = 200}
                AddHandler timer.Tick,
                    Sub()
                        ' The settings window is found by its caption, since the timer has no
                        ' other handle on it.
                        Dim host As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Text = "Settings & Options")
                        If host Is Nothing Then Return
                        timer.Stop()
                        Dim page As OptionsDataStore = AllControls(host).OfType(Of OptionsDataStore)().Single()
                        Dim bag As Object = page.DataStoreProperties.SelectedObject
                        ' TypeDescriptor reads the properties as the property grid exposes them.
                        ' So IsReadOnly tells whether the grid lets the store type be edited.
                        Dim props = System.ComponentModel.TypeDescriptor.GetProperties(bag)
                        shown = CStr(props("ServerAddress").GetValue(bag))
                        shownType = CStr(props("DataStoreType").GetValue(bag))
                        Assert.True(props("DataStoreType").IsReadOnly)
                        props("ServerAddress").SetValue(bag, changed)
                        ' Pressing the window's AcceptButton is what commits the changed
                        ' ServerAddress.
                        DirectCast(host.AcceptButton, Button).PerformClick()
                    End Sub
                timer.Start()
                Click(item)
            Next

            Assert.Equal(changed, shown)
            Assert.Equal("Data Source is a Postgre SQL Database", shownType)
            ' The store's own setting (DataStoreConnectionString) keeps it.
            Assert.Equal(changed, gDefaultDatasourceConnStr)
        Finally
            gDefaultDatasourceConnStr = was
        End Try
    End Sub

End Class
