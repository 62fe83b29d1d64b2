Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' The items of IndigoDQM's windows (Search Data Queries, the plan, data
''' source, data report and data output windows, the main window's execution log), clicked as a
''' user clicks them.
''' </summary>
Public Class IndigoDQMWindowsTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Per-instance temporary directory for the exported CSV files, removed in Dispose.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dqmwindows-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Main As frmDataAdmin

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' The main window is shown before the tests run, and each test reaches its dialogs from
        ' its menus.
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Search Data Queries lists the queries whose CreatedBy matches the Executed By box; Copy, CSV
    ''' export, the list's Refresh, the status bar toggle and Exit all act on that list.
    ''' </summary>
    <Fact>
    Public Sub SearchDataQueriesListMenusActOnTheFoundQueriesAndRefreshSearchesAgain()
        Dim store = AppData.DataAssetStore
        ' A GUID-based user name keeps the store's other queries out of the search results.
        Dim user As String = "dqm " & Guid.NewGuid().ToString("N")
        Dim queries = {New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "dqm a", .CreatedBy = user},
                       New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "dqm b", .CreatedBy = user}}
        For Each query In queries
            ' The queries are added only to the in-memory store and are removed again in Finally.
            store.DataCommandQueries.Add(query)
        Next
        Try
            Click(Main, "SearchDataQueriesMenu")
            Dim search As frmSearchDataQueries = AppUI.SearchDataQueries
            ' lsvItems is read as Object and its ListView property is taken late-bound.
            Dim list As ListView = Member(Of Object)(search, "lsvItems").ListView
            search.txtExecutedBy.Text = user
            Click(search, "RefreshToolStripButton")
            ' Both queries must be listed, in this order.
            Assert.Equal({"dqm a", "dqm b"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())

            list.Items(1).Selected = True
            Click(search, "mnuEditCopy")
            Assert.Equal("dqm b", Clipboard.GetText())
            Dim csv As String = Path.Combine(Folder, "found.csv")
            AnswerFileDialog(csv)
            Click(search, "mnuFileExportCSV")
            ' Export writes one line per item, its text followed by a comma and CRLF, so the two
            ' items give "dqm a," and "dqm b,".
            Assert.Equal("dqm a," & vbCrLf & "dqm b," & vbCrLf, File.ReadAllText(csv))

            ' A user with no query: the list's Refresh finds none.
            search.txtExecutedBy.Text = "nobody " & user
            Click(search, "ListRefreshContextMenuItem")
            Assert.Equal(0, list.Items.Count)
            ' The status label reads "0 Items" for an empty list.
            Assert.Equal("0 Items", Member(Of ToolStripItem)(search, "ItemsToolStripStatusLabel").Text)

            ' After this view item is clicked, the status bar must be hidden.
            Click(search, "_mnuView_15")
            Assert.False(Member(Of StatusStrip)(search, "StatusBarStrip").Visible)
            Click(search, "mnuFileExit")
            ' Only Visible is checked after Exit, not whether the window was disposed.
            Assert.False(search.Visible)
        Finally
            For Each query In queries
                store.DataCommandQueries.Remove(query)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' In the plan dialog's query list, Select All selects both items, Invert Selection clears
    ''' them, and Refresh brings back an item removed from the view.
    ''' </summary>
    <Fact>
    Public Sub PlanWindowQueryListSelectsInvertsAndRefreshesToThePlansItems()
        Dim queries As New MIROVAN.DataAssetEngine.DataCommandQueries
        Dim plan As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.PlanName = "dqm plan", .GUID = Guid.NewGuid().ToString(), .DataCommandQueries = queries}
        ' PlanItems is built after the plan exists because its constructor takes the plan.
        plan.PlanItems = New MIROVAN.DataAssetEngine.DataExecutionPlanItems(plan)
        For Each name As String In {"dqm first", "dqm second"}
            Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = name, .GUID = Guid.NewGuid().ToString()}
            queries.Add(query)
            ' Each item refers to its query by GUID and takes the current item count as its order,
            ' so the first gets 0 and the second 1.
            plan.PlanItems.Add(New MIROVAN.DataAssetEngine.DataExecutionPlanItem(query.GUID) With {.ExecutionOrder = plan.PlanItems.Count})
        Next
        Dim counts As New List(Of Integer)
        Answer(Function(f) TypeOf f Is frmDataExecutionPlan,
               Sub(dialog)
                   Dim list As ListView = Member(Of ListView)(dialog, "ListView1")
                   Click(dialog, "DataCommandsSelectAllContextMenu")
                   counts.Add(list.SelectedItems.Count)
                   Click(dialog, "DataCommandsInvertSelectionContextMenu")
                   counts.Add(list.SelectedItems.Count)
                   ' The item is removed only from the view, so a count of 2 after Refresh shows
                   ' the list was rebuilt from the plan.
                   list.Items.RemoveAt(0)
                   Click(dialog, "DataCommandsRefreshContextMenu")
                   counts.Add(list.Items.Count)
                   Member(Of Button)(dialog, "cmdCancel").PerformClick()
               End Sub)
        ' With the plan selected in the property grid, File > Edit must open it in the plan
        ' dialog.
        Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = plan
        Click(Main, "FileEditMenu")
        ' Expected: 2 selected, then 0 after inverting, then 2 items after Refresh.
        Assert.Equal({2, 0, 2}, counts)
    End Sub

    ''' <summary>
    ''' The data source dialog's folder button makes a folder that its picker lists and the store
    ''' saves; the raw text box's Select and Copy put its text on the clipboard.
    ''' </summary>
    <Fact>
    Public Sub DataSourceWindowFolderButtonMakesAFolderTheStoreKeepsAndRawTextCopies()
        Dim store = AppData.DataAssetStore
        Dim name As String = "dqm folder " & Guid.NewGuid().ToString("N")
        Dim listed As Boolean = False, copied As String = Nothing
        Answer(Function(f) TypeOf f Is frmDataSource,
               Sub(dialog)
                   ' The folder dialog opens from inside the data source dialog's handler, so its
                   ' own handler is registered before btnAddFolder is clicked.
                   Answer(Function(f) TypeOf f Is frmDataFolder,
                          Sub(folderDialog)
                              DirectCast(folderDialog, frmDataFolder).txtName.Text = name
                              DirectCast(folderDialog, frmDataFolder).cmdOK.PerformClick()
                          End Sub)
                   Member(Of Button)(dialog, "btnAddFolder").PerformClick()
                   Dim tree As TreeView = Member(Of Control)(dialog, "FolderSelect1").Controls.OfType(Of TreeView)().Single()
                   ' The picker's tree is searched at every level for a node keyed by the new
                   ' folder's GUID.
                   listed = tree.Nodes.Find(store.DataSourceFolders.Single(Function(f) f.FolderName = name).GUID, True).Any()
                   Member(Of Control)(dialog, "txtDataRawText").Text = "raw text"
                   Click(dialog, "TextSelectToolStripMenuItem")
                   Click(dialog, "TextCopyToolStripMenuItem")
                   copied = Clipboard.GetText()
                   Member(Of Button)(dialog, "cmdCancel").PerformClick()
               End Sub)
        Click(Main, "FileNewDataSourceMenu")
        ' Single fails if the folder was not made or was made twice; the reference is kept for
        ' cleanup.
        Dim folder = store.DataSourceFolders.Single(Function(f) f.FolderName = name)
        Try
            Assert.True(listed)
            Assert.Equal("raw text", copied)
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            Assert.Contains(reloaded.DataSourceFolders, Function(f) f.FolderName = name)
        Finally
            store.DataSourceFolders.Remove(folder)
            ' A save leaves the rows of items not in its list, so the folder's row goes by its GUID.
            Dim dal As New MIROVAN.DataEngine.Core.DataAccessLayer(MIROVAN.DataEngine.Core.DataSourceTypes.Postgre, store.ConnectionString)
            dal.AddParameter("@item_guid", folder.GUID)
            dal.ExecuteNonQuery("DELETE FROM data_folders WHERE item_guid = @item_guid")
            dal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The data report dialog's Properties button must show this very report, and the main window's
    ''' execution log must export its lines as CSV.
    ''' </summary>
    <Fact>
    Public Sub DataReportPropertiesShowsTheReportAndTheLogExportsAsCsv()
        Dim report As New MIROVAN.DataAssetEngine.DataReport With {.ReportName = "dqm report"}
        Dim shown As Object = Nothing
        Answer(Function(f) TypeOf f Is frmDataReport,
               Sub(dialog)
                   Member(Of Button)(dialog, "btnProperties").PerformClick()
                   ' The properties window is taken as the last open frmPropertiesPage.
                   shown = Application.OpenForms.OfType(Of frmPropertiesPage)().Last().SelectedObject
                   Member(Of Button)(dialog, "cmdCancel").PerformClick()
               End Sub)
        Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = report
        Click(Main, "FileEditMenu")
        ' Same rather than Equal: the page must show the report object itself.
        Assert.Same(report, shown)

        ' As with lsvItems, the log control's ListView is read late-bound, and rows are added to
        ' it directly.
        Dim log As ListView = Member(Of Object)(Main, "ExecutionLogListView").ListView
        log.Items.Add("step one")
        log.Items.Add("step two")
        Dim csv As String = Path.Combine(Folder, "log.csv")
        AnswerFileDialog(csv)
        Click(Main, "LogExportMenuItem2")
        ' Same line format as the query export: the text, a comma, then CRLF.
        Assert.Equal("step one," & vbCrLf & "step two," & vbCrLf, File.ReadAllText(csv))
    End Sub

    <Fact>
    Public Sub DataReportWithoutANameStaysOpenAndOutputFileButtonPicksTheLocation()
        ' SAVE without a name says so and keeps the dialog (and what was typed) open; the name box takes typing.
        Dim result As DialogResult = DialogResult.OK, described As String = Nothing, editable As Boolean = False
        ' result starts as OK so the test fails if it is never set; the handler overwrites it with
        ' the dialog's result after the OK click.
        Answer(Function(f) TypeOf f Is frmDataReport,
               Sub(dialog)
                   Dim name As TextBox = Member(Of TextBox)(dialog, "txtName")
                   editable = Not name.ReadOnly
                   Member(Of TextBox)(dialog, "txtDescription").Text = "typed first"
                   ' OK is queued for the message that the nameless save shows.
                   AnswerMessageBox("OK")
                   Member(Of Button)(dialog, "cmdOK").PerformClick()
                   result = dialog.DialogResult
                   described = Member(Of TextBox)(dialog, "txtDescription").Text
                   ' Cancel closes the dialog so the File > New click can return.
                   Member(Of Button)(dialog, "cmdCancel").PerformClick()
               End Sub)
        Click(Main, "FileNewDataReportMenu")
        Assert.True(editable)
        Assert.Equal(DialogResult.None, result)
        Assert.Equal("typed first", described)

        ' The output window's "..." of the CSV results puts the file chosen in its location box.
        Dim csv As String = Path.Combine(Folder, "picked.csv"), location As String = Nothing
        Answer(Function(f) TypeOf f Is frmDataOutput,
               Sub(dialog)
                   ' Button.PerformClick does nothing unless the button can be selected, so the
                   ' tab holding it is shown first.
                   Member(Of TabControl)(dialog, "tabDetails").SelectedIndex = 1
                   AnswerFileDialog(csv)
                   Member(Of Button)(dialog, "btnSaveResultCSVFile").PerformClick()
                   location = Member(Of TextBox)(dialog, "txtSaveResultCSVLocation").Text
                   Member(Of Button)(dialog, "cmdCancel").PerformClick()
               End Sub)
        Click(Main, "FileNewDataOutputMenu")
        ' The location box must hold the full path that was chosen.
        Assert.Equal(csv, location)
    End Sub

End Class
