Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' The IndigoDQM tool windows (properties page, system status, data tools, RSS feeds),
''' opened as the program opens them and driven through their own menus and buttons.
''' </summary>
Public Class ToolWindowsAndOptionPagesTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own folder; Dispose
    ''' deletes it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "toolpages-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, because closing a form removes it from
        ' Application.OpenForms during the loop.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
            ' Under the test runner the feed window's close is not carried out; it goes anyway.
            If Not form.IsDisposed Then form.Dispose()
        Next
        ' The folder is deleted only after the windows are closed and disposed.
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub PropertiesPageKeepsAGridEditInTheStoreAndClosesOnApply()
        ' The shared store is changed directly and the query is deleted in Finally; the GUID keeps
        ' its name from matching any other query.
        Dim store = AppData.DataAssetStore
        Dim name As String = "props " & Guid.NewGuid().ToString("N")
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        store.DataCommandQueries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = name, .CommandText = "SELECT 1"})
        Try
            ' Refresh makes the data view's tree pick up the query added straight to the store.
            Click(main, "RefreshToolStripButton")
            Dim tree As TreeView = Member(Of TreeView)(main, "DataQueriesTreeView")
            tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
            Click(main, "FilePropertiesMenu")
            ' Last picks the properties page that was just opened.
            Dim page As frmPropertiesPage = Application.OpenForms.OfType(Of frmPropertiesPage)().Last()
            Assert.True(page.btnOpen.Visible AndAlso page.btnOpen.Enabled AndAlso page.btnSave.Enabled)
            ' The Save button is expected at the very top of its container.
            Assert.Equal(0, page.btnSave.Top)

            Dim grid As PropertyGrid = Member(Of PropertyGrid)(page, "Properties")
            ' The value is set through the type descriptor, the same property path a grid edit
            ' takes, rather than on the object itself.
            Dim descriptor = System.ComponentModel.TypeDescriptor.GetProperties(grid.SelectedObject)("CommandText")
            descriptor.SetValue(grid.SelectedObject, "SELECT 2")
            ' OK applies the edit to the store and closes the page.
            page.btnOK.PerformClick()
            Assert.True(page.IsDisposed)

            ' Reload rereads the store, so the node's Tag is the saved query and must carry SELECT
            ' 2.
            Click(main, "ReloadToolStripButton")
            Dim saved = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
            Assert.Equal("SELECT 2", DirectCast(saved.Tag, MIROVAN.DataAssetEngine.DataCommandQuery).CommandText)
        Finally
            store.DeleteDataCommandQuery(name)
        End Try
    End Sub

    <Fact>
    Public Sub PropertiesPageSavesAStoreQueryToAFileAndOpensItBack()
        Dim store = AppData.DataAssetStore
        Dim name As String = "props " & Guid.NewGuid().ToString("N")
        Dim file As String = Path.Combine(Folder, "query.idqm")
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        store.DataCommandQueries.Add(New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = name, .CommandText = "SELECT 1"})
        Try
            Click(main, "RefreshToolStripButton")
            Dim tree As TreeView = Member(Of TreeView)(main, "DataQueriesTreeView")
            tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
            Click(main, "FilePropertiesMenu")
            Dim page As frmPropertiesPage = Application.OpenForms.OfType(Of frmPropertiesPage)().Last()
            Dim grid As PropertyGrid = Member(Of PropertyGrid)(page, "Properties")
            ' Set before the click that shows the save dialog, which is answered with this path.
            AnswerFileDialog(file)
            page.btnSave.PerformClick()
            Assert.Contains("SELECT 1", System.IO.File.ReadAllText(file))

            ' The object in the grid is changed after saving, so opening the file must bring
            ' SELECT 1 back from disk with the name unchanged.
            System.ComponentModel.TypeDescriptor.GetProperties(grid.SelectedObject)("CommandText").SetValue(grid.SelectedObject, "SELECT 2")
            AnswerFileDialog(file)
            page.btnOpen.PerformClick()
            Dim opened = DirectCast(grid.SelectedObject, MIROVAN.DataAssetEngine.DataCommandQuery)
            Assert.Equal(name, opened.QueryName)
            Assert.Equal("SELECT 1", opened.CommandText)
        Finally
            store.DeleteDataCommandQuery(name)
        End Try
    End Sub

    <Fact>
    Public Sub DataToolsShowsAFileThatIsNotXmlInTheErrorWindowAndKeepsTheList()
        Dim good As String = Path.Combine(Folder, "items.xml"), bad As String = Path.Combine(Folder, "bad.xml")
        ' Two items, so a good open fills the list with two rows.
        File.WriteAllText(good, "<Items><Item><Id>1</Id></Item><Item><Id>2</Id></Item></Items>")
        File.WriteAllText(bad, "this is no XML")
        AppUI.ShowDataManagementTools()
        Dim tools As frmDataManagementTools = AppUI.DataManagementTools
        AnswerFileDialog(good)
        ' The good file is opened first so the list holds its items before the bad file is tried.
        Click(tools, "mnuFileOpen")

        Dim message As String = Nothing
        AnswerFileDialog(bad)
        ' Set up before the second open: the error window's message is captured and the window
        ' closed.
        Answer(Function(f) TypeOf f Is frmError,
               Sub(f)
                   message = Member(Of TextBox)(f, "txtMessage").Text
                   f.Close()
               End Sub)
        Click(tools, "mnuFileOpen")

        Assert.Contains("bad.xml", message)
        ' The list still holds the good file's two items, so a failed open does not clear it.
        Assert.Equal(2, Member(Of Object)(tools, "lsvItems").ListView.Items.Count)
    End Sub

    <Fact>
    Public Sub SystemStatusSavesTheStoreAsXmlOpensAFileIntoTheLogAndCleansTheLog()
        Dim store = AppData.DataAssetStore
        Dim name As String = "status " & Guid.NewGuid().ToString("N")
        Dim query As New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = name}
        ' The store's query list may not exist yet, so it is created before the query is added.
        If store.DataCommandQueries Is Nothing Then store.DataCommandQueries = New MIROVAN.DataAssetEngine.DataCommandQueries
        store.DataCommandQueries.Add(query)
        Try
            AppUI.ShowSystemStatus()
            Dim status As frmSystemStatus = AppUI.SystemStatus
            Dim log As Control = Member(Of Control)(status, "txtSystemLog")
            Dim file As String = Path.Combine(Folder, "store.xml")
            AnswerFileDialog(file)
            ' Save writes the store as XML; the query's unique name proves the query is in the
            ' file.
            Click(status, "mnuFileSave")
            Assert.Contains(name, System.IO.File.ReadAllText(file))

            AnswerFileDialog(file)
            ' Open loads a file into the log text box, not into the store.
            Click(status, "OpenToolStripButton")
            Assert.Contains(name, log.Text)

            ' Delete is answered No, so the query stays in the store.
            AnswerMessageBox("No")
            Click(status, "DeleteToolStripButton")
            Assert.Contains(query, store.DataCommandQueries.Cast(Of Object)())

            ' A log line is added first so Clean has something to clear in both the text box and
            ' AppEvents.EventLog.
            AppEvents.OnLogUpdated("before clean")
            Click(status, "CleanToolStripMenuItem")
            Assert.Equal("", log.Text)
            Assert.Equal("", AppEvents.EventLog.ToString())
        Finally
            store.DataCommandQueries.Remove(query)
        End Try
    End Sub

    ''' <summary>
    ''' Answers the next web feed window: its name and address typed, then OK.
    ''' </summary>
    Private Shared Sub AnswerWebFeed(ByVal name As String, ByVal url As String)
        Answer(Function(f) TypeOf f Is frmFeedRSS,
               Sub(f)
                   Member(Of TextBox)(f, "txtName").Text = name
                   Member(Of TextBox)(f, "txtURL").Text = url
                   ' OK is clicked only after both boxes are filled, so the window checks the
                   ' typed name and address.
                   Member(Of Button)(f, "cmdOK").PerformClick()
               End Sub)
    End Sub

    Private Shared Function WriteFeed(ByVal file As String, ByVal title As String, ParamArray items As String()) As String
        ' Overwrites the file with an RSS 2.0 channel with the given title and one item per entry,
        ' each item's link and description built from its title.
        System.IO.File.WriteAllText(file, "<rss version=""2.0""><channel><title>" & title & "</title><link>http://shop/</link><description>d</description>" &
                                    String.Concat(items.Select(Function(i) "<item><title>" & i & "</title><link>http://shop/" & i & "</link><description>about " & i & "</description></item>")) & "</channel></rss>")
        ' The file's file-scheme URI, which the feed window accepts as a feed address.
        Return New Uri(file).AbsoluteUri
    End Function

    <Fact>
    Public Sub RssFeedsAddsShowsOpensEditsAndDeletesFeedsAndKeepsThemAcrossARestart()
        Dim before As String = AppUI.Settings.General.LastFolder
        ' LastFolder points at this test's folder for the run and is put back in Finally.
        AppUI.Settings.General.LastFolder = Folder
        Try
            Dim shop As String = WriteFeed(Path.Combine(Folder, "shop.xml"), "Shop News", "Opening", "Sale")
            Dim stock As String = WriteFeed(Path.Combine(Folder, "stock.xml"), "Stock", "Apples", "Pears", "Plums")
            AppUI.ShowRSSFeeds()
            Dim feeds As frmFeedMain = AppUI.RSSFeeds
            Dim tree As TreeView = Member(Of TreeView)(feeds, "trvFeeds")
            Dim list As ListView = Member(Of Object)(feeds, "lsvItems").ListView
            ' Reads the list again on every call, so it always gives the current rows.
            Dim titles As Func(Of String()) = Function() list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
            AnswerWebFeed("Shop", shop)
            Click(feeds, "mnuFileNewFeedRSS")
            ' After the add, the list shows the new feed's items at once.
            Assert.Equal({"Opening", "Sale"}, titles())
            ' The web feed dialog closes, and the window it was shown over takes input again.
            Assert.True(feeds.Enabled)
            AnswerWebFeed("Stock", stock)
            Click(feeds, "mnuFileNewFeedRSS")
            Assert.Equal({"Apples", "Pears", "Plums"}, titles())
            ' Both feeds sit under the first root node in the order they were added.
            Assert.Equal({"Shop", "Stock"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())

            list.Items(1).Selected = True
            ' Opening the second row shows that item in an HTML viewer whose caption is the item's
            ' title.
            Click(feeds, "SelectListContextMenuItem")
            Assert.Equal("Pears", Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.HTMLReportViewerDialog)().Last().Text)

            ' The feed drops an item: reloaded, the item kept in its local copy stays.
            WriteFeed(Path.Combine(Folder, "stock.xml"), "Stock", "Apples", "Figs")
            ' Reload fetches Apples and Figs, while Pears and Plums stay from before, which makes
            ' four titles; they are sorted so the check does not depend on their order.
            Click(feeds, "mnuFileGetLatestReload")
            Assert.Equal({"Apples", "Figs", "Pears", "Plums"}, titles().OrderBy(Function(t) t).ToArray())

            ' Edit renames the selected Stock feed to Stock room and keeps its address.
            AnswerWebFeed("Stock room", stock)
            Click(feeds, "mnuFileEdit")
            ' Shop, the first feed, is then selected and deleted with Yes.
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            AnswerMessageBox("Yes")
            Click(feeds, "mnuFileDelete")
            ' A restart: the window closes.
            feeds.Close()

            ' Reopening reads the feeds back, so only the renamed feed remains.
            AppUI.ShowRSSFeeds()
            tree = Member(Of TreeView)(AppUI.RSSFeeds, "trvFeeds")
            Assert.Equal({"Stock room"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Finally
            AppUI.Settings.General.LastFolder = before
        End Try
    End Sub

    <Fact>
    Public Sub RssFeedsRefusesAnAddressTwiceAndOneThatIsNoFeedAddress()
        Dim before As String = AppUI.Settings.General.LastFolder
        AppUI.Settings.General.LastFolder = Folder
        Try
            Dim shop As String = WriteFeed(Path.Combine(Folder, "shop.xml"), "Shop News", "Opening")
            AppUI.ShowRSSFeeds()
            Dim feeds As frmFeedMain = AppUI.RSSFeeds
            Dim tree As TreeView = Member(Of TreeView)(feeds, "trvFeeds")
            AnswerWebFeed("Shop", shop)
            Click(feeds, "mnuFileNewFeedRSS")
            ' Adding the same address again is refused with a message, answered OK.
            AnswerWebFeed("Again", shop)
            AnswerMessageBox("OK")
            Click(feeds, "mnuFileNewFeedRSS")
            ' Text that is not a URL is refused the same way.
            AnswerWebFeed("Typo", "not a url")
            AnswerMessageBox("OK")
            Click(feeds, "mnuFileNewFeedRSS")
            ' Only the first feed ever made it into the tree.
            Assert.Equal({"Shop"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Finally
            AppUI.Settings.General.LastFolder = before
        End Try
    End Sub

    <Fact>
    Public Sub ResultsPageWordWrapAndXmlOptionsReachTheMainWindowsResultsViews()
        Dim settings = AppUI.Settings
        ' The current values are kept so Finally can write them back, since SaveAll persists the
        ' settings.
        Dim before = {settings.WordWrapJsonResults, settings.ShowXMLLineNumbers}
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Try
            ' Set up before the menu click: the Settings & Options window is found by its caption,
            ' both boxes are flipped and OK is pressed.
            Answer(Function(f) f.Text = "Settings & Options",
                   Sub(f)
                       Dim page As OptionsResults = AllControls(f).OfType(Of OptionsResults)().Single()
                       Member(Of CheckBox)(page, "chkJSonResultsWordWrap").Checked = Not before(0)
                       Member(Of CheckBox)(page, "chbXMLShowLineNumbers").Checked = Not before(1)
                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   End Sub)
            Click(main, "ToolsSettingsMenu")
            ' OK carries the flipped values straight to the main window's JSON and XML result
            ' views.
            Assert.Equal(Not before(0), main.JsonDataResultsReport.WordWrap)
            Assert.Equal(Not before(1), main.XmlDataResultsControl.ShowLineNumbers)
        Finally
            settings.WordWrapJsonResults = before(0)
            settings.ShowXMLLineNumbers = before(1)
            settings.SaveAll()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultsPageShowsTheStoreTypeAndKeepsTheFontOfNewSurfacesInTheSettingsFile()
        Dim settings = AppUI.Settings
        Dim before As String = settings.DefaultFontFamily
        AppUI.ShowDataAdmin()
        Dim main As frmDataAdmin = AppUI.ReportingDataView
        Dim shownType As String = Nothing
        Try
            Answer(Function(f) f.Text = "Settings & Options",
                   Sub(f)
                       Dim page As OptionsDefaults = AllControls(f).OfType(Of OptionsDefaults)().Single()
                       ' The data source type on the defaults page is read before OK and compared
                       ' afterwards with the default store type's description.
                       shownType = Member(Of ComboBox)(page, "DataSourceTypeCombo").Text
                       page.cmbDefaultFont.Text = "DejaVu Sans"
                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   End Sub)
            Click(main, "ToolsSettingsMenu")
            Assert.Equal(GetDataStoreTypeDescription(gDefaultDataStoreType), shownType)
            ' A new Settings instance loaded from disk proves that the font was written to the
            ' settings file, not only held in memory.
            Dim reread As New MIROVAN.IndigoDQM.Configuration.Settings
            reread.LoadAll()
            Assert.Equal("DejaVu Sans", reread.DefaultFontFamily)
        Finally
            settings.DefaultFontFamily = before
            settings.SaveAll()
        End Try
    End Sub

    <Fact>
    Public Sub SearchDataQueriesFindsTheStoresQueriesByDateAndUserWithAndOrAndNamesTheStoreAndComputer()
        Dim store = AppData.DataAssetStore
        Dim day As New Date(2026, 12, 15)
        ' ann on that day matches both tests, bob only the date and the old query only the user,
        ' so AND and OR give different sets.
        Dim queries = {New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "search ann", .CreatedBy = "ann", .CreatedDate = day},
                       New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "search bob", .CreatedBy = "bob", .CreatedDate = day, .CommandFile = "/q/bob.sql"},
                       New MIROVAN.DataAssetEngine.DataCommandQuery With {.QueryName = "search old", .CreatedBy = "ann", .CreatedDate = day.AddYears(-1)}}
        AppUI.ShowDataAdmin()
        If store.DataCommandQueries Is Nothing Then store.DataCommandQueries = New MIROVAN.DataAssetEngine.DataCommandQueries
        For Each query In queries
            store.DataCommandQueries.Add(query)
        Next
        Try
            Click(AppUI.ReportingDataView, "SearchDataQueriesMenu")
            Dim search As frmSearchDataQueries = AppUI.SearchDataQueries
            Dim list As ListView = Member(Of Object)(search, "lsvItems").ListView
            Dim found As Func(Of String()) = Function() list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray()
            ' The user box sits inside the search frame.
            Assert.Same(search.fraSearch, search.txtExecutedBy.Parent)
            Assert.Equal(store.GetDataName(), Member(Of ToolStripItem)(search, "StoreNameToolStripStatusLabel").Text)
            Assert.Equal(Environment.MachineName, Member(Of ToolStripItem)(search, "ComputerNameToolStripStatusLabel").Text)

            search.txtDate.Text = "2026-12-15"
            ' Typed in capitals: the user match ignores case, since ANN finds ann.
            search.txtExecutedBy.Text = "ANN"
            search.cmdSearch.PerformClick()
            ' With AND only ann's query on that day is found.
            Assert.Equal({"search ann"}, found())
            Member(Of RadioButton)(search, "optSearchOr").Checked = True
            search.cmdSearch.PerformClick()
            ' With OR all three are found; bob's row is listed by its command file's name,
            ' bob.sql, instead of its query name.
            Assert.Equal({"bob.sql", "search ann", "search old"}, found())
            Assert.Equal("3 Items", Member(Of ToolStripItem)(search, "ItemsToolStripStatusLabel").Text)

            ' The query chosen in the list opens in the query designer.
            list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "search ann").Selected = True
            ' Assert.Same shows the designer opens the store's own query object, not a copy.
            search.EditDataCommandQuery()
            Assert.Same(queries(0), Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.DataQueryDesignerForm)().Last().DataCommand)

            ' A date that cannot be parsed empties the list, and the status label says why.
            search.txtDate.Text = "not a date"
            search.cmdSearch.PerformClick()
            Assert.Empty(found())
            Assert.Equal("Not a date: not a date", Member(Of ToolStripItem)(search, "ItemsToolStripStatusLabel").Text)
            ' A typed "a" stays in the date; Ctrl+A selects the whole date.
            Dim keyDown = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' One character with the caret after it; OnKeyDown is protected, so it is called by
            ' reflection.
            search.txtDate.Text = "J" : search.txtDate.SelectionStart = 1
            keyDown.Invoke(search.txtDate, {New KeyEventArgs(Keys.A)})
            ' A plain A selects nothing.
            Assert.Equal(0, search.txtDate.SelectionLength)
            keyDown.Invoke(search.txtDate, {New KeyEventArgs(Keys.Control Or Keys.A)})
            ' Ctrl+A selects the whole one-character text.
            Assert.Equal(1, search.txtDate.SelectionLength)
        Finally
            For Each query In queries
                store.DataCommandQueries.Remove(query)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ExecutionSchedulesListsThePlansKeptInTheStoreEachAsDueNotDueOrDisabled()
        Dim store = AppData.DataAssetStore
        AppUI.ShowDataAdmin()
        ' The data view runs due plans each second; held still here, a due plan stays due until the list is read.
        store.DisableScheduling()
        ' GUIDs keep the plan names unique in the shared store.
        Dim names = {"plan due " & Guid.NewGuid().ToString("N"), "plan later " & Guid.NewGuid().ToString("N"), "plan off " & Guid.NewGuid().ToString("N")}
        ' Due an hour ago, a year ahead, and an hour ago again; the third is the one the Enabled
        ' line below turns off.
        Dim starts = {Now.AddHours(-1), Now.AddYears(1), Now.AddHours(-1)}
        For index As Integer = 0 To 2
            Dim plan As New MIROVAN.DataAssetEngine.DataExecutionPlan With {.PlanName = names(index)}
            plan.DataSchedule.Enabled = index < 2
            plan.DataSchedule.Task = MIROVAN.DataAssetEngine.DataScheduleBase.ScheduleTasks.Schedule_Once
            plan.DataSchedule.StartTime = starts(index)
            store.DataExecutionPlans.Add(plan)
        Next
        Dim text As String = Nothing
        Try
            ' Saved and loaded back, so the window lists the plans as the store keeps them.
            store.SaveDataExecutionPlans()
            store.LoadDataExecutionPlans()
            ' The plan list comes up in a message box; its text is read by reflection and its
            ' first button clicked.
            Answer(Function(f) f.GetType().Name.Contains("MessageBox"),
                   Sub(box)
                       text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                       AllControls(box).OfType(Of Button)().First().PerformClick()
                   End Sub)
            Click(AppUI.ReportingDataView, "ViewExecutionSchedulesMenu")
        Finally
            For Each name In names
                store.DeleteDataExecutionPlan(name)
            Next
            ' Plans are deleted and scheduling is turned back on even if the click fails.
            store.EnableScheduling()
        End Try
        ' The assertions run after cleanup, on the text captured from the box.
        Assert.Contains(names(0) & ": due", text)
        Assert.Contains(names(1) & ": not due", text)
        Assert.Contains(names(2) & ": disabled", text)
    End Sub

End Class
