Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' IndigoDQM's main window as the program's start opens it: new queries join the store, Check and
''' file-source queries give the right answer, Settings &amp; Options OK keeps the store's type, and
''' System Status shows the store's name, server and the system log.
''' </summary>
Public Class QueriesStoreTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' The data admin window opened by the constructor; Member and Click look up controls and menu
    ''' items on it by name, and Dispose closes it after every other open form.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin
    ''' <summary>
    ''' A folder of its own for each test instance, named with a fresh GUID so parallel or repeated
    ''' runs never share CSV files; Dispose deletes it with its contents.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "queriesstore-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' File names of the CSVs made by CsvFile; a saved query takes its source file's name as its
    ''' query name, so Dispose deletes a store query of each name.
    ''' </summary>
    Private ReadOnly Added As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppUI.ShowDataAdmin()
        ' Read only after ShowDataAdmin has run, since that call is what the window comes from.
        Main = AppUI.ReportingDataView
    End Sub

    ''' <summary>
    ''' Order matters: store queries go first, then the other forms, then Main, then the folder
    ''' holding the CSV files the queries point at.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each name As String In Added
            AppData.DataAssetStore.DeleteDataCommandQuery(name)
        Next
        ' ToList copies OpenForms first, because closing a form removes it from that collection
        ' while the loop walks it.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    Private Overloads Function Member(Of T)(ByVal name As String) As T
        ' Fixes the window to Main, so tests name only the control or item.
        Return Member(Of T)(Main, name)
    End Function

    Private Overloads Sub Click(ByVal name As String)
        ' PerformClick runs the item's Click handlers as a user's click would.
        Member(Of ToolStripItem)(name).PerformClick()
    End Sub

    ''' <summary>A CSV file of the test's folder, under a name of its own.</summary>
    Private Function CsvFile(ByVal ParamArray lines() As String) As String
        ' "queries_" plus the first 8 hex digits of a new GUID, e.g. queries_1a2b3c4d.csv.
        Dim file As String = Path.Combine(Folder, "queries_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".csv")
        ' Lines are joined by LF with a closing LF, so ("name,qty", "Ann,2") is written as
        ' "name,qty\nAnn,2\n".
        IO.File.WriteAllText(file, String.Join(vbLf, lines) & vbLf)
        ' Only the file name is kept, as that is what query names are compared with.
        Added.Add(Path.GetFileName(file))
        Return file
    End Function

    ''' <summary>The data source chosen in the Sources tree, as a user clicks it.</summary>
    Private Sub ChooseSource(ByVal file As String)
        ' The Sources tab is brought up first, as a user would see it before picking a source.
        Member(Of TabControl)("ExplorerTabControl").SelectedTab = Member(Of TabPage)("DataSourcesTabPage")
        Dim tree = Member(Of TreeView)("DataSourcesTreeView")
        ' Added under the first root node; the node's Tag carries the CSV source type and file
        ' path.
        Dim node = tree.Nodes(0).Nodes.Add("csv", "csv")
        node.Tag = New MIROVAN.DataAssetEngine.DataSourceConnection(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, file)
        ' Selecting the node is the step that makes it the chosen source.
        tree.SelectedNode = node
    End Sub

    Private Function QueryNodes() As IEnumerable(Of TreeNode)
        ' Children of the first root node of the Queries tree, one node per query.
        Return Member(Of TreeView)("DataQueriesTreeView").Nodes(0).Nodes.Cast(Of TreeNode)()
    End Function

    ''' <summary>The Settings &amp; Options window, pressed OK on as it opens; returns the Data Store Name shown.</summary>
    Private Function PressOkInSettings() As String
        ' Stays Nothing if no Settings & Options window appeared during the click.
        Dim shown As String = Nothing
        ' The window is handled from a timer started before the click: its Tick runs on the UI
        ' thread while the window the click opened is up, so it can read and close it before Click
        ' returns.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' The newest window with this title; until one is open the tick returns and the
                ' timer keeps ticking.
                Dim host As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Text = "Settings & Options")
                If host Is Nothing Then Return
                ' Stopped before OK is pressed so the handler acts once only.
                timer.Stop()
                ' Tab index 4 holds the data store options; Single throws unless exactly one
                ' TabControl and one OptionsDataStore are found.
                Dim bag As Object = host.Controls.OfType(Of TabControl)().Single().TabPages(4).Controls.OfType(Of OptionsDataStore)().Single().DataStoreProperties.SelectedObject
                ' The property is read by name through TypeDescriptor, so the grid object's type
                ' need not be known here.
                shown = CStr(System.ComponentModel.TypeDescriptor.GetProperties(bag)("DataStoreName").GetValue(bag))
                ' The form's AcceptButton is pressed, which is the OK path.
                DirectCast(host.AcceptButton, Button).PerformClick()
            End Sub
        timer.Start()
        Click("ToolsSettingsMenu")
        Return shown
    End Function

    <Fact>
    Public Sub NewQueryTypedInTheDesignerJoinsTheStoreAndTheQueriesTree()
        Dim file As String = CsvFile("name,qty", "Ann,2", "Bob,7")
        Dim store = AppData.DataAssetStore

        Click("FileNewDataQueryMenu")
        Dim designer = Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.DataQueryDesignerForm)().Last()
        designer.DataSourceType = MIROVAN.DataEngine.Core.DataSourceTypes.CSV
        designer.ConnectionString = file
        designer.txtCommandText.Text = "SELECT name FROM people WHERE qty > 3"
        designer.btnOK.PerformClick()

        ' Single also proves the query was added once, under the CSV file's name.
        Dim query = store.DataCommandQueries.Single(Function(q) q.QueryName = Path.GetFileName(file))
        Assert.Equal("SELECT name FROM people WHERE qty > 3", query.CommandText)
        Assert.Contains(QueryNodes(), Function(n) n.Tag Is query)
        ' The store's database keeps it.
        Click("ReloadToolStripButton")
        Assert.Equal("SELECT name FROM people WHERE qty > 3", DirectCast(QueryNodes().Single(Function(n) n.Text = query.QueryName).Tag, MIROVAN.DataAssetEngine.DataCommandQuery).CommandText)
    End Sub

    <Fact>
    Public Sub SaveKeepsTheQueryBoxOnTheChosenSourceAsANewQueryButNoEmptyOne()
        Dim store = AppData.DataAssetStore
        Dim file As String = CsvFile("name,qty", "Ann,2")
        ' Baseline count; each later step is checked against it.
        Dim count As Integer = store.DataQueryCount
        ' With no source chosen, no nameless query joins the store.
        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people"
        Click("SaveToolStripButton")
        ' No source chosen yet, so saving adds nothing.
        Assert.Equal(count, store.DataQueryCount)
        ChooseSource(file)

        ' Whitespace-only command text counts as empty.
        Member(Of Control)("CommandTextReport").Text = "   "
        Click("FileSaveMenu")
        Assert.Equal(count, store.DataQueryCount)

        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people"
        Click("SaveToolStripButton")
        Assert.Equal(count + 1, store.DataQueryCount)
        Assert.Contains(QueryNodes(), Function(n) n.Text = Path.GetFileName(file))
        ' The store keeps who made it and when, which Search Data Queries looks for.
        Dim reloaded As New MIROVAN.DataAssetEngine.DataStore With {.DataSourceType = store.DataSourceType, .ConnectionString = store.ConnectionString}
        Assert.True(reloaded.Load())
        Dim kept = reloaded.DataCommandQueries.Single(Function(q) q.QueryName = Path.GetFileName(file))
        Assert.Equal(Environment.UserName, kept.CreatedBy)
        ' Only the date part is compared, as the stored time differs from now.
        Assert.Equal(Today, kept.CreatedDate.Date)

        ' A designer closed with Cancel keeps nothing.
        Click("NewToolStripButton")
        Dim designer = Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.DataQueryDesignerForm)().Last()
        designer.txtCommandText.Text = "SELECT 1"
        designer.btnCancel.PerformClick()
        Assert.Equal(count + 1, store.DataQueryCount)
        ' Nor does one closed with OK before anything was typed.
        Click("NewToolStripButton")
        Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.DataQueryDesignerForm)().Last().btnOK.PerformClick()
        Assert.Equal(count + 1, store.DataQueryCount)
    End Sub

    <Fact>
    Public Sub NumericWhereOnAFileSourceGivesItsRowsAndAFailedRunLeavesNoResults()
        ' qty is 2.5, 10, empty and 4.0; qty > 3 keeps Bob (10) and Di (4.0) and drops Ann and the
        ' empty value of Cy, hence "2 Rows".
        ChooseSource(CsvFile("name,qty,zip", "Ann,2.5,01234", "Bob,10,75001", "Cy,,13002", "Di,4.0,69001"))
        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people WHERE qty > 3 ORDER BY qty DESC"

        Click("ExecuteQueryToolStripButton")

        Assert.Equal("2 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
        Assert.Contains("<name>Bob</name>", Member(Of Control)("XmlDataResultsControl").Text)
        ' DESC puts Bob (10) before Di (4.0).
        Assert.True(Member(Of Control)("XmlDataResultsControl").Text.IndexOf("Bob") < Member(Of Control)("XmlDataResultsControl").Text.IndexOf("Di"))

        ' Comparing qty with 'x' makes the run fail; the label must go back to "0 Rows" and the
        ' results be emptied so the earlier rows don't linger.
        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people WHERE qty > 'x'"
        Click("DataExecuteMenu")

        Assert.Equal("0 Rows", Member(Of ToolStripItem)("ResultsRowCountLabel").Text)
        Assert.Equal("", Member(Of Control)("XmlDataResultsControl").Text)
    End Sub

    <Fact>
    Public Sub FileColumnsAreNumbersOnlyWhereEveryValueReadsBackAsANumber()
        ' qty 9 and 10 are whole numbers, so Long, and ORDER BY gives Ann (9) before Bob (10),
        ' where a text sort would put "10" first; zip stays String so "01234" keeps its zero;
        ' price 2.50 and 3 become Decimal.
        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery(MIROVAN.DataEngine.Core.DataSourceTypes.CSV, CsvFile("name,qty,zip,price", "Ann,9,01234,2.50", "Bob,10,75001,3"))
        query.CommandText = "SELECT * FROM people ORDER BY qty"

        Assert.True(query.Execute())

        Dim table As DataTable = DirectCast(query.ResultData, DataSet).Tables(0)
        Assert.Equal({"Ann", "Bob"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("name"))).ToArray())
        Assert.Equal(GetType(Long), table.Columns("qty").DataType)
        Assert.Equal(GetType(String), table.Columns("zip").DataType)
        Assert.Equal("01234", table.Rows(0)("zip"))
        Assert.Equal(GetType(Decimal), table.Columns("price").DataType)
        Assert.Contains("<price>2.50</price>", query.ResultXML)
    End Sub

    <Fact>
    Public Sub CheckAfterAFailedCheckPasses()
        ChooseSource(CsvFile("name", "Ann"))
        Dim status = Member(Of ToolStripItem)("ToolStripStatusLabel")

        ' "SELEC x" fails the check; the second check must then pass, so the failure leaves
        ' nothing behind.
        Member(Of Control)("CommandTextReport").Text = "SELEC x"
        Click("CheckToolStripButton")
        Assert.StartsWith("The Data Command is not a valid SELECT", status.Text)

        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people"
        Click("DataCheckMenu")
        Assert.Equal("Check passed", status.Text)
    End Sub

    <Fact>
    Public Sub SettingsOkWithNoChangeKeepsTheStoreTypeForTheNextStart()
        Dim shown As String = PressOkInSettings()

        Assert.Equal("mirovan", shown)
        ' The next start reads the settings file again.
        Dim storeSettings = DirectCast(GetType(MIROVAN.DataAssetEngine.DataStore).Assembly.GetType("MIROVAN.DataAssetEngine.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        storeSettings.Reload()
        Assert.Equal("Postgre", storeSettings("DataStoreType"))
        Assert.Equal(MIROVAN.DataConnect.Core.DataSourceTypes.Postgre, gDefaultDataStoreType)
        Dim nextStore As New MIROVAN.DataAssetEngine.DataStore
        ' A new store takes its type from the settings during Initialize.
        nextStore.Initialize()
        Assert.Equal(MIROVAN.DataConnect.Core.DataSourceTypes.Postgre, nextStore.DataSourceType)
        ' A second OK still shows the same store name.
        Assert.Equal("mirovan", PressOkInSettings())
    End Sub

    <Fact>
    Public Sub SystemStatusShowsTheStoresNameAndServerAndLogsEachRun()
        Assert.Equal("mirovan", Member(Of ToolStripItem)("StoreNameStatusLabel").Text)
        Click("FileSystemStatusMenu")
        Dim status = Application.OpenForms.OfType(Of frmSystemStatus)().Last()
        Assert.Equal("mirovan", status.txtName.Text)
        Assert.Equal("127.0.0.1", status.txtServer.Text)

        ChooseSource(CsvFile("name", "Ann", "Bob"))
        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM people"
        Click("ExecuteQueryToolStripButton")
        Member(Of Control)("CommandTextReport").Text = "SELECT name FROM nowhere WHERE"
        ' The first run gives 2 rows; this one's SQL is malformed and fails, so the log should
        ' hold one line of each kind.
        Click("ExecuteQueryToolStripButton")
        ' Lets queued window messages run before the status window's log text is read.
        Application.DoEvents()

        Dim log As String = Member(Of Control)(status, "txtSystemLog").Text
        Assert.Contains(": 2 Rows", log)
        Assert.Contains(": Error: ", log)
    End Sub

End Class
