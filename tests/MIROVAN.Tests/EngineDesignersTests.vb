Imports System.IO
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The data asset engine and the 004 designer windows: a stored plan keeps its schedule,
''' each query's snapshots are its own, XML with a declaration becomes one JSON value, and the
''' designer windows work. Test data is written by the tests into a temporary folder; the store
''' tests use a database of their own on the PostgreSQL server on loopback.
''' </summary>
Public Class EngineDesignersTests
    Inherits LicensedTest

    ''' <summary>
    ''' Each test gets its own temporary folder, built in the constructor, since xUnit makes a new
    ''' instance of the class for every test.
    ''' </summary>
    Private ReadOnly m_Folder As String

    Public Sub New()
        m_Folder = Path.Combine(Path.GetTempPath(), "enginedesigners-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Folder)
    End Sub

    ''' <summary>
    ''' Writes the text under the test's folder and returns the full path, used for the CSV source,
    ''' the page list and the broken vault.
    ''' </summary>
    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Serves the given pages (path to text) on loopback while the body runs; the body gets the
    ''' server's address.
    ''' </summary>
    Friend Shared Sub WithWebServer(ByVal pages As Dictionary(Of String, String), ByVal body As Action(Of String))
        ' Random.Next excludes its upper bound, so the port is 20000..39999; the trailing slash is
        ' required for an HttpListener prefix.
        Dim address As String = "http://127.0.0.1:" & New Random().Next(20000, 40000) & "/"
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(address)
        listener.Start()
        ' A background thread does not keep the test process alive; it answers one request at a
        ' time until the listener stops.
        Dim serve As New Threading.Thread(
            Sub()
                While listener.IsListening
                    Try
                        ' Once the listener stops, GetContext throws; the empty Catch swallows
                        ' that, and the loop ends because IsListening is then false.
                        Dim context As Net.HttpListenerContext = listener.GetContext()
                        Dim page As String = Nothing
                        ' Pages are looked up by AbsolutePath, such as "/orders.xml"; any other
                        ' path gets 404 with the body "not found", which the scraper tests rely
                        ' on.
                        context.Response.StatusCode = If(pages.TryGetValue(context.Request.Url.AbsolutePath, page), 200, 404)
                        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(If(page, "not found"))
                        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                        context.Response.Close()
                    Catch ex As Exception
                    End Try
                End While
            End Sub) With {.IsBackground = True}
        serve.Start()
        Try
            body(address)
        Finally
            ' Stopping in Finally ends the serving loop even when the body's asserts fail.
            listener.Stop()
        End Try
    End Sub

#Region "Engine"

    <Fact>
    Public Sub StoredPlan_KeepsItsScheduleAndSnapshotsEachQueryUnderItsOwnID()
        ' Three rows: qty 4 and 7 pass "qty > 3" and qty 1 passes "qty < 3", so "big" yields
        ' Widget and Gadget and "small" yields only Gizmo.
        Dim csv As String = WriteFile("orders.csv", "item,qty" & vbLf & "Widget,4" & vbLf & "Gadget,7" & vbLf & "Gizmo,1" & vbLf)
        EnginePlansTests.WithStore(
            Sub()
                Dim store As New DataStoreScheduling
                Assert.True(store.Load())
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "big", .CommandText = "SELECT item FROM orders WHERE qty > 3"})
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "small", .CommandText = "SELECT item FROM orders WHERE qty < 3"})
                Assert.True(store.SaveDataCommandQueries())
                ' The schedule starts yesterday and repeats every 15 minutes, so a check made now
                ' falls after its start.
                Dim start As Date = Date.Today.AddDays(-1)
                Dim plan As New DataExecutionPlan() With {.PlanName = "splan", .EnableSnapShot = True,
                    .DataSchedule = New DataScheduleBase() With {.Enabled = True, .StartTime = start, .Interval = DataScheduleBase.ScheduleIntervals.Schedule_Period,
                                                                 .Period = DataScheduleBase.SchedulePeriods.Schedule_Minutes, .EveryPeriod = 15}}
                ' Plan items refer to queries by GUID, so the queries must be saved first; the
                ' execution order runs "big" before "small".
                plan.PlanItems.Add(New DataExecutionPlanItem(store.DataCommandQueries(0).GUID) With {.ExecutionOrder = 1})
                plan.PlanItems.Add(New DataExecutionPlanItem(store.DataCommandQueries(1).GUID) With {.ExecutionOrder = 2})
                store.DataExecutionPlans.Add(plan)
                Assert.True(store.SaveDataExecutionPlans())

                ' A second store object loads everything back from the database, so the asserts
                ' below check what was stored, not the objects built above.
                Dim loaded As New DataStoreScheduling
                Assert.True(loaded.Load())
                Dim schedule As DataScheduleBase = loaded.DataExecutionPlans.Single().DataSchedule
                Assert.True(schedule.Enabled)
                Assert.Equal(start, schedule.StartTime)
                Assert.Equal(15D, schedule.EveryPeriod)
                ' The loaded schedule must point back to the very plan that holds it.
                Assert.Same(loaded.DataExecutionPlans.Single(), schedule.DataExecutionPlan)
                Assert.True(loaded.CheckSchedule())

                Dim ids As Integer() = loaded.DataCommandQueries.Cast(Of DataCommandQuery).Select(Function(q) q.ID).ToArray()
                ' The two saved queries come back with IDs 1 and 2 in the order they were added.
                Assert.Equal({1, 2}, ids)
                Assert.True(loaded.DataExecutionPlans.Single().Execute(), loaded.DataExecutionPlans.Single().ExecuteError)
                Dim snapshots As New DataCommandSnapshot
                ' Snapshot 1 belongs to "big": it holds Gadget but not Gizmo, and snapshot 2, from
                ' "small", holds Gizmo, so each query's results are kept under its own ID.
                Assert.True(snapshots.SelectSnapshots(1))
                Assert.Contains("Gadget", snapshots.ResultXML)
                Assert.DoesNotContain("Gizmo", snapshots.ResultXML)
                Assert.True(snapshots.SelectSnapshots(2))
                Assert.Contains("Gizmo", snapshots.ResultXML)
                ' No query has ID 0, so selecting its snapshots fails.
                Assert.False(snapshots.SelectSnapshots(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub XmlToJSON_GivesOneValueWithOrWithoutADeclaration()
        Dim body As String = "<orders><order><item>Widget</item></order><order><item>Gadget</item></order></orders>"
        Dim withDeclaration As String = DataConvertor.JSon.XmlToJSON("<?xml version=""1.0"" encoding=""utf-8""?>" & body)
        Dim parsed As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(withDeclaration)
        ' The result has the two order elements under the key "order" as an array, in document
        ' order, with no key for the root "orders".
        Assert.Equal({"Widget", "Gadget"}, parsed("order").Select(Function(o) CStr(o("item"))).ToArray())
        Assert.Equal(withDeclaration, DataConvertor.JSon.XmlToJSON(body))
    End Sub

    <Fact>
    Public Sub Query_ReadsAWebServicesXMLAndScrapesWebPages()
        Dim pages As New Dictionary(Of String, String) From {
            {"/orders.xml", "<?xml version=""1.0""?><orders><order><item>Widget</item><qty>4</qty></order><order><item>Gadget</item><qty>7</qty></order><order><item>Gizmo</item><qty>1</qty></order></orders>"},
            {"/a.html", "<html><body><h1>Shop A</h1><table><tr><td>Widget</td><td>4</td></tr><tr><td>Gadget</td><td>7</td></tr></table></body></html>"},
            {"/b.html", "<html><body><h1>Shop B</h1><p>Gizmo&nbsp;sold out</p></body></html>"}}
        WithWebServer(pages,
            Sub(address)
                ' The service XML is queried with SQL-like text: qty 4 and 7 pass "qty > 3", and
                ' descending qty puts Gadget (7) before Widget (4).
                Dim service As New DataCommandQuery(DataSourceTypes.Web_Service_XML, address & "orders.xml") With {.CommandText = "SELECT item FROM order WHERE qty > 3 ORDER BY qty DESC"}
                Assert.True(service.Execute(), service.ExecuteError)
                Assert.Equal({"Gadget", "Widget"}, DirectCast(service.ResultData, DataSet).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("item"))).ToArray())

                ' The XPath takes the first cell of each table row, giving Widget and Gadget in
                ' page order.
                Dim scraper As New DataCommandQuery(DataSourceTypes.Web_Scraper_Single, address & "a.html") With {.CommandText = "//tr/td[1]"}
                Assert.True(scraper.Execute(), scraper.ExecuteError)
                Assert.Equal({"Widget", "Gadget"}, DirectCast(scraper.ResultData, DataSet).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

                ' The multi-page scraper reads one address per line from this file and applies the
                ' XPath to each page in file order, so it gives one h1 per page.
                Dim list As String = WriteFile("pages.txt", address & "a.html" & vbLf & address & "b.html" & vbLf)
                Dim many As New DataCommandQuery(DataSourceTypes.Web_Scraper_Multi, list) With {.CommandText = "//h1"}
                Assert.True(many.Execute(), many.ExecuteError)
                Assert.Equal({"Shop A", "Shop B"}, DirectCast(many.ResultData, DataSet).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())

                ' The server answers this path with 404, and the query must fail with that status
                ' in its error text.
                Dim missing As New DataCommandQuery(DataSourceTypes.Web_Scraper_Single, address & "gone.html") With {.CommandText = "//h1"}
                Assert.False(missing.Execute())
                Assert.Contains("404", missing.ExecuteError)
            End Sub)
    End Sub

    <Fact>
    Public Sub BackupDataStore_BacksUpTheTablesOfAStoreInItsOwnDatabase()
        EnginePlansTests.WithStore(
            Sub()
                Dim store As New DataStoreScheduling
                Assert.True(store.Load())
                ' The CSV path is never read here; the query only needs to exist as one row in the
                ' store's table.
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, "orders.csv") With {.QueryName = "kept", .CommandText = "SELECT * FROM orders"})
                Assert.True(store.SaveDataCommandQueries())
                ' As File > Backup Data Store opens it, for the program's store.
                Dim form As New MIROVAN.DataBackup.DataSourceBackupForm With {.DataStore = store}
                form.Show()
                Try
                    Dim location As String = Path.Combine(m_Folder, "backup")
                    form.txtBackupLocation.Text = location
                    Member(Of Windows.Forms.CheckBox)(form, "chkSelectAll").Checked = True
                    Member(Of Windows.Forms.ToolStripItem)(form, "btnExecute").PerformClick()
                    ' The backup runs while the form keeps processing messages, so the test pumps
                    ' events every 10 ms until IsExecuting clears or 60 seconds pass.
                    Dim until As Date = Date.Now.AddSeconds(60)
                    While form.IsExecuting AndAlso Date.Now < until
                        Windows.Forms.Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    End While
                    Dim log As String = Member(Of Windows.Forms.Control)(form, "txtMessageLog").Text
                    ' The log must name the query table with its one row, and the written XML must
                    ' hold the saved query's name.
                    Assert.Contains("Backed up data_command_queries (1 rows)", log)
                    Assert.Contains("8 items backed up", log)
                    Assert.Contains("kept", File.ReadAllText(Path.Combine(location, "data_command_queries.xml")))
                    Assert.True(File.Exists(Path.Combine(location, "BackupPackage.xml")))
                Finally
                    form.Close()
                End Try
            End Sub)
    End Sub

#End Region

#Region "Designers"

    <Fact>
    Public Sub JSonQueryDesigner_ListsEveryItemOfTheDataAndShowsEveryResult()
        Dim designer As New MIROVAN.DataAssetDesigner.JSonQueryDesignerForm With {.DataJSon = "{""orders"":[{""item"":""Widget"",""qty"":4},{""item"":""Gadget"",""qty"":7},{""item"":""Gizmo"",""qty"":2}]}"}
        designer.Show()
        Try
            Dim paths As String() = designer.JSonDataTree.Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text).ToArray()
            ' Each leaf of the data becomes one node named by its path with the array index: 3
            ' orders times 2 fields give 6 nodes.
            Assert.Equal({"orders(0).item", "orders(0).qty", "orders(1).item", "orders(1).qty", "orders(2).item", "orders(2).qty"}, paths)

            ' Of qty 4, 7 and 2, only Widget (4) and Gizmo (2) are below 5, hence two items,
            ' returned under "result".
            designer.CommandText = "//orders[qty<5]/item"
            designer.btnExecute.PerformClick()
            Assert.Equal("2 item(s) returned.", designer.lblStatus.Text)
            Dim result = Newtonsoft.Json.Linq.JObject.Parse(designer.JSonDataResults.Text)
            Assert.Equal({"Widget", "Gizmo"}, result("result")("item").Select(Function(t) t.ToString()).ToArray())
        Finally
            designer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WebScrapingDesigner_ScrapesThePageOfItsAddressAndOpensAnXPathOfIt()
        Dim pages As New Dictionary(Of String, String) From {
            {"/shop.html", "<html><body><h1>Shop</h1><ul><li>Widget</li><li>Gadget</li></ul></body></html>"}}
        WithWebServer(pages,
            Sub(address)
                Dim designer As New MIROVAN.DataAssetDesigner.WebscrapeDesignForm
                designer.Show()
                Try
                    ' A missing page must put an error naming the 404 in the filter label before a
                    ' good page is tried.
                    designer.cboURL.Text = address & "missing.html"
                    designer.btnURL.PerformClick()
                    Assert.StartsWith("Error:", designer.lblDataFilter.Text)
                    Assert.Contains("404", designer.lblDataFilter.Text)

                    designer.cboURL.Text = address & "shop.html"
                    designer.btnURL.PerformClick()
                    Assert.Equal("Scraped " & address & "shop.html", designer.lblDataFilter.Text)
                    Assert.Contains("<li>Gadget</li>", designer.XmlDataResults.Text)
                    ' The scraped address is put first in the address list.
                    Assert.Equal(address & "shop.html", designer.cboURL.Items(0))
                    designer.tabView.SelectedTab = designer.tabTree
                    Dim html As Windows.Forms.TreeNode = designer.XmlDataTree.Nodes(0)
                    ' The html node's only child is body; body's second child is ul, after h1; and
                    ' ul's second child is the second li.
                    designer.XmlDataTree.SelectedNode = html.Nodes(0).Nodes(1).Nodes(1)
                    Assert.Equal("/html/body/ul/li", designer.txtHTMLXPath.Text)

                    designer.tabView.SelectedTab = designer.tabHTML
                    ' Opening the XPath shows a new XQuery designer; Last() picks the newest one
                    ' in the open forms.
                    designer.btnOpenHTMLXPath.PerformClick()
                    Dim xquery = Windows.Forms.Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.XQueryDesignerForm)().Last()
                    Assert.Equal("/html/body/ul/li", xquery.txtCommandText.Text)
                    xquery.btnExecute.PerformClick()
                    Assert.Equal("<li>Widget</li> <li>Gadget</li>", xquery.ResultXML)
                    xquery.Close()

                    designer.btnOK.PerformClick()
                    Assert.Equal(Windows.Forms.DialogResult.OK, designer.DialogResult)
                Finally
                    designer.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub XQueryDesigner_GoInTheXPathBarSelectsTheNodeThePathFinds()
        Dim designer As New MIROVAN.DataAssetDesigner.XQueryDesignerForm With {.DataXML = "<orders><order><item>Widget</item></order><order><item>Gadget</item></order></orders>"}
        designer.Show()
        Try
            Dim bar As Windows.Forms.Control = designer.XPathNavBar
            ' The second order's item must be selected, and its parent node must be the second
            ' child of the root.
            bar.Controls("txtXPath").Text = "//order[2]/item"
            DirectCast(bar.Controls("btnGo"), Windows.Forms.Button).PerformClick()
            Dim selected As Windows.Forms.TreeNode = designer.XmlDataTree.SelectedNode
            Assert.Equal("item", selected.Text)
            Assert.Same(designer.XmlDataTree.Nodes(0).Nodes(1), selected.Parent)

            ' "//[" is not a valid XPath, so Go must report an error and leave the earlier
            ' selection in place.
            bar.Controls("txtXPath").Text = "//["
            DirectCast(bar.Controls("btnGo"), Windows.Forms.Button).PerformClick()
            Assert.StartsWith("Error:", designer.lblStatus.Text)
            Assert.Same(selected, designer.XmlDataTree.SelectedNode)
        Finally
            designer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a password through New > Password, filling its settings in the password window.
    ''' </summary>
    Private Shared Sub NewPassword(ByVal manager As MIROVAN.DataAssetDesigner.PasswordManagementForm, ByVal name As String, ByVal user As String, ByVal password As String)
        ' The handler is registered before the click that opens the window; it fills the
        ' DataPassword shown in the window's property grid and then presses OK.
        Answer(Function(f) f.Text = "Password - New Password",
            Sub(window)
                Dim item = DirectCast(AllControls(window).OfType(Of Windows.Forms.PropertyGrid)().Single().SelectedObject, MIROVAN.PasswordVault.DataPassword)
                item.Name = name
                item.UserLogin = user
                item.Password = password
                item.WebsiteURL = "http://" & name & ".local"
                AllControls(window).OfType(Of Windows.Forms.Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
        manager.NewFileToolStripButton.PerformClick()
    End Sub

    <Fact>
    Public Sub PasswordManager_KeepsPasswordsInFoldersAndSavesAndOpensTheVaultFile()
        Dim vault As String = Path.Combine(m_Folder, "vault.xml")
        Dim manager As New MIROVAN.DataAssetDesigner.PasswordManagementForm
        manager.Show()
        Try
            ' The folder window is answered with the name "Sales" before the button that opens it
            ' is clicked.
            Answer(Function(f) TypeOf f Is MIROVAN.DataAssetDesigner.PasswordFolderForm,
                Sub(window)
                    Dim folderWindow = DirectCast(window, MIROVAN.DataAssetDesigner.PasswordFolderForm)
                    folderWindow.txtName.Text = "Sales"
                    folderWindow.cmdOK.PerformClick()
                End Sub)
            manager.NewFolderToolStripButton.PerformClick()
            Assert.Equal("Sales", manager.trvExplorer.SelectedNode.Text)
            NewPassword(manager, "salesdb", "ann", "Pg$ecret1")
            NewPassword(manager, "mail", "bob", "w3b")
            Assert.Equal(2, manager.PasswordStore.Count)
            Assert.All(manager.PasswordStore, Sub(p) Assert.Equal("Sales", p.Parent.Name))
            Assert.Equal({"salesdb", "mail"}, manager.lsvItems.Items.Cast(Of Windows.Forms.ListViewItem)().Select(Function(i) i.Text).ToArray())
            Assert.Equal("Items: 2", manager.StatusItemsCount.Text)

            manager.lsvItems.Items(0).Selected = True
            ' The password is masked until Show Password is checked, and then it appears in plain
            ' text.
            Assert.Contains("Password: *********", manager.txtPasswordDetails.Text)
            manager.chkShowPassword.Checked = True
            Assert.Contains("Password: Pg$ecret1", manager.txtPasswordDetails.Text)
            manager.btnCopyUser.PerformClick()
            ' Copy User puts the selected entry's login, "ann", on the clipboard and reports it in
            ' the status label.
            Assert.Equal("User copied.", AllControls(manager).First(Function(c) c.Name = "lblStatus").Text)
            Assert.Equal("ann", Windows.Forms.Clipboard.GetText())

            manager.lsvItems.Items(0).Selected = False
            manager.lsvItems.Items(1).Selected = True
            ' Only the second item, "mail", is selected, so Delete removes it and leaves
            ' "salesdb".
            manager.DeleteToolStripButton.PerformClick()
            Assert.Equal({"salesdb"}, manager.PasswordStore.Select(Function(p) p.Name).ToArray())

            AnswerFileDialog(vault)
            manager.SaveToolStripButton.PerformClick()
            Assert.Equal("Saved " & vault, AllControls(manager).First(Function(c) c.Name = "lblStatus").Text)
            ' The plain password is absent from the file, yet reopening it below gives "Pg$ecret1"
            ' back.
            Assert.DoesNotContain("Pg$ecret1", File.ReadAllText(vault))
        Finally
            manager.Close()
        End Try

        Dim reopened As New MIROVAN.DataAssetDesigner.PasswordManagementForm
        reopened.Show()
        Try
            ' A file with unclosed XML must give an error status, and the same window must still
            ' open a valid vault afterwards.
            AnswerFileDialog(WriteFile("broken.xml", "<DataPasswordItems><unclosed>"))
            reopened.OpenFileToolStripButton.PerformClick()
            Assert.StartsWith("Error:", AllControls(reopened).First(Function(c) c.Name = "lblStatus").Text)

            AnswerFileDialog(vault)
            reopened.OpenFileToolStripButton.PerformClick()
            Assert.Equal("Opened " & vault, AllControls(reopened).First(Function(c) c.Name = "lblStatus").Text)
            Assert.Equal("Sales", reopened.trvExplorer.Nodes.Cast(Of Windows.Forms.TreeNode)().Single().Text)
            reopened.trvExplorer.SelectedNode = reopened.trvExplorer.Nodes(0)
            Dim kept As MIROVAN.PasswordVault.DataPassword = reopened.PasswordStore.Single()
            Assert.Equal({"salesdb", "ann", "Pg$ecret1"}, {kept.Name, kept.UserLogin, kept.Password})
            ' The folder node's Tag is the very object that is the kept password's Parent.
            Assert.Same(reopened.trvExplorer.Nodes(0).Tag, kept.Parent)
            Assert.Equal("salesdb", reopened.lsvItems.Items.Cast(Of Windows.Forms.ListViewItem)().Single().Text)
        Finally
            reopened.Close()
        End Try
    End Sub

#End Region

End Class
