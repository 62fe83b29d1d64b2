Imports System.IO
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The data asset engine: queries run on file sources and on the PostgreSQL and
''' MariaDB servers on loopback, data files load for the designers, the store loads and saves.
''' Test data is written by the tests into a temporary folder.
''' </summary>
Public Class EngineQueriesTests
    Inherits LicensedTest

    ''' <summary>
    ''' These are constants because InlineData attribute arguments must be compile-time constants.
    ''' Both strings carry "Database=mirovan", which CreateStoreDatabase replaces.
    ''' </summary>
    Friend Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"
    Friend Const MariaDBConnection As String = "Server=127.0.0.1;Port=3306;Uid=mirovan;Pwd=mirovan;Database=mirovan"

    Private ReadOnly m_Folder As String

    Public Sub New()
        ' A separate folder per test instance, so the files written by each test never meet
        ' another test's.
        m_Folder = Path.Combine(Path.GetTempPath(), "enginequeries-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Folder)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Function OrdersCsv() As String
        ' Qty 5, 2 and 7 make "qty > 3" return exactly two rows. The quoted field keeps its
        ' embedded comma.
        Return WriteFile("orders.csv", "id,item,qty" & vbLf & "1,""pen, blue"",5" & vbLf & "2,ink,2" & vbLf & "3,pad,7" & vbLf)
    End Function

    Private Function OrdersXml() As String
        ' The first note is CDATA containing an ampersand, which must come back as plain "a & b".
        Return WriteFile("orders.xml", "<orders><order><id>1</id><item>pen</item><note><![CDATA[a & b]]></note></order><order><id>2</id><item>ink</item><note>x</note></order></orders>")
    End Function

    Private Function OrdersJson() As String
        ' One array named "order" with three objects. It becomes an "order" table with three rows.
        Return WriteFile("orders.json", "{""order"":[{""id"":1,""item"":""pen""},{""id"":2,""item"":""ink""},{""id"":3,""item"":""pad""}]}")
    End Function

    <Fact>
    Public Sub CommandQuery_SelectsFromACsvFile()
        ' The file name serves as the table name. "qty > 3" keeps pen, blue and pad, and DESC on
        ' item puts "pen, blue" first, since 'e' sorts after 'a'.
        Dim query As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandText = "SELECT item, qty FROM orders.csv WHERE qty > 3 ORDER BY item DESC"}

        Assert.True(query.Execute(), query.ExecuteError)

        Assert.Equal(2, query.ResultRows)
        Dim table As DataTable = DirectCast(query.ResultData, DataSet).Tables(0)
        Assert.Equal("pen, blue", table.Rows(0)("item"))
        Assert.Equal("pad", table.Rows(1)("item"))
        ' The same two-row result is available as XML, CSV, JSON and XSD text.
        Assert.Contains("<item>pad</item>", query.ResultXML)
        Assert.Contains("""pen, blue""", query.ResultCSV)
        Assert.Contains("""item"": ""pad""", query.ResultJSon)
        Assert.Contains("xs:schema", query.ResultXSD)

        ' With Shared_File as the source, the command text is read from CommandFile. Only the ink
        ' row matches.
        Dim fromFile As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandSource = DataStore.ResourceSources.Shared_File, .CommandFile = WriteFile("orders.sql", "SELECT id FROM orders WHERE item = 'ink'")}
        Assert.True(fromFile.Execute(), fromFile.ExecuteError)
        Assert.Equal(1, fromFile.ResultRows)

        ' The filter runs on the query result afterwards. "item LIKE 'p%'" keeps ids 1 and 3, and
        ' "id DESC" puts pad before "pen, blue".
        Dim filtered As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandText = "SELECT * FROM orders", .DataFiltersEnabled = True,
                                                                                     .DataFilters = New DataSetFilters From {New DataSetFilter() With {.TableName = "orders", .SelectFilter = "item LIKE 'p%'", .SortOrder = "id DESC"}}}
        Assert.True(filtered.Execute(), filtered.ExecuteError)
        Assert.Equal({"pad", "pen, blue"}, DirectCast(filtered.ResultData, DataSet).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("item"))).ToArray())
    End Sub

    <Fact>
    Public Sub CommandQuery_RunsXPathOnXmlAndSelectOnJsonAndXlsx()
        ' For an XML source the command is an XPath expression, and the matched order becomes one
        ' row.
        Dim xml As New DataCommandQuery(DataSourceTypes.XML, OrdersXml()) With {.CommandText = "/orders/order[id=2]"}
        Assert.True(xml.Execute(), xml.ExecuteError)
        Assert.Equal(1, xml.ResultRows)
        Assert.Equal("ink", DirectCast(xml.ResultData, DataSet).Tables(0).Rows(0)("item"))

        ' The JSON array is queried as table "order". "id <> '2'" leaves pen and pad, so DISTINCT
        ' gives 2 rows.
        Dim json As New DataCommandQuery(DataSourceTypes.JSon, OrdersJson()) With {.CommandText = "SELECT DISTINCT item FROM order WHERE id <> '2'"}
        Assert.True(json.Execute(), json.ExecuteError)
        Assert.Equal(2, json.ResultRows)

        ' The folder now holds orders.xml, orders.json and orders.csv. Dir_To_XML exposes them as
        ' a File table with a Name column, and the LIKE filter drops the .xml file.
        OrdersCsv()
        Dim folder As New DataCommandQuery(DataSourceTypes.Dir_To_XML, m_Folder) With {.CommandText = "SELECT Name FROM File WHERE Name LIKE '%.json' OR Name LIKE '%.csv' ORDER BY Name"}
        Assert.True(folder.Execute(), folder.ExecuteError)
        Assert.Equal({"orders.csv", "orders.json"}, DirectCast(folder.ResultData, DataSet).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray())

        Dim book As String = Path.Combine(m_Folder, "orders.xlsx")
        Using workbook As New ClosedXML.Excel.XLWorkbook()
            Dim sheet = workbook.AddWorksheet("orders")
            ' Row 1 supplies the column names, and the sheet name "orders" is the table the query
            ' selects from.
            sheet.Cell(1, 1).Value = "item" : sheet.Cell(1, 2).Value = "qty"
            sheet.Cell(2, 1).Value = "pen" : sheet.Cell(2, 2).Value = 5
            sheet.Cell(3, 1).Value = "ink" : sheet.Cell(3, 2).Value = 2
            workbook.SaveAs(book)
        End Using
        Dim xlsx As New DataCommandQuery(DataSourceTypes.XLSX, book) With {.CommandText = "SELECT * FROM orders ORDER BY item"}
        Assert.True(xlsx.Execute(), xlsx.ExecuteError)
        Assert.Equal(2, xlsx.ResultRows)
        ' ORDER BY item puts ink before pen.
        Assert.Equal("ink", DirectCast(xlsx.ResultData, DataSet).Tables(0).Rows(0)("item"))
    End Sub

    <Fact>
    Public Sub CommandQuery_ReportsAMissingFileABrokenCommandAndAnEmptyOne()
        Dim missing As New DataCommandQuery(DataSourceTypes.CSV, Path.Combine(m_Folder, "missing.csv")) With {.CommandText = "SELECT * FROM missing"}
        Assert.False(missing.Execute())
        Assert.True(missing.HasError)
        ' The error text names the missing file, and Test fails on the same query too.
        Assert.Contains("missing.csv", missing.ExecuteError)
        Assert.False(missing.Test())

        Dim broken As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.CommandText = "SELEC broken"}
        ' The misspelled keyword fails Check without running. Execute then fails, quotes the
        ' command in its error and leaves ResultData as Nothing.
        Assert.False(broken.Check())
        Assert.False(broken.Execute())
        Assert.Contains("SELEC broken", broken.ExecuteError)
        Assert.Null(broken.ResultData)

        Dim empty As New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv())
        ' No CommandText was set, so Execute fails. Test on the same query still passes (see
        ' below).
        Assert.False(empty.Execute())
        Dim noSource As New DataCommandQuery() With {.CommandText = "SELECT 1"}
        Assert.False(noSource.Execute())
        ' A query with no data source fails with an error mentioning "no Data Source".
        Assert.Contains("no Data Source", noSource.ExecuteError)
        Assert.True(empty.Test())
    End Sub

    Private Shared Sub CreateOrders(ByVal type As DataSourceTypes, ByVal connection As String, ByVal table As String)
        Dim dal As New DataAccessLayer(type, connection)
        Try
            ' Plain column types that both servers accept, so one statement serves PostgreSQL and
            ' MariaDB.
            dal.ExecuteNonQuery("CREATE TABLE " & table & " (id INTEGER, item VARCHAR(20))")
            For Each row In {New Object() {1, "pen"}, New Object() {2, "ink"}}
                ' ClearCommand drops the previous row's parameters, so each INSERT carries only
                ' its own two values and must affect exactly one row.
                dal.ClearCommand()
                dal.AddParameter("@id", row(0))
                dal.AddParameter("@item", row(1))
                Assert.Equal(1, dal.ExecuteNonQuery("INSERT INTO " & table & " (id, item) VALUES (@id, @item)"))
            Next
        Finally
            dal.Close()
        End Try
    End Sub

    Private Shared Sub DropOrders(ByVal type As DataSourceTypes, ByVal connection As String, ByVal table As String)
        Dim dal As New DataAccessLayer(type, connection)
        ' The caller runs this from Finally, so the table is dropped even when an assertion
        ' failed.
        dal.ExecuteNonQuery("DROP TABLE " & table)
        dal.Close()
    End Sub

    <Theory>
    <InlineData(DataSourceTypes.Postgre, PostgreConnection)>
    <InlineData(DataSourceTypes.MySQL, MariaDBConnection)>
    Public Sub CommandQuery_RunsSqlOnTheDatabaseServer(ByVal type As DataSourceTypes, ByVal connection As String)
        ' A random suffix keeps runs that share the server from using the same table.
        Dim table As String = "orders_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        CreateOrders(type, connection, table)
        Try
            Dim query As New DataCommandQuery(type, connection) With {.CommandText = "SELECT id, item FROM " & table & " ORDER BY id"}
            Assert.True(query.Execute(), query.ExecuteError)
            Assert.Equal(2, query.ResultRows)
            Assert.Contains("<item>ink</item>", query.ResultXML)

            Dim dal As New DataAccessLayer(type, connection)
            ' Convert.ToInt64 accepts whatever integer type the provider returns for COUNT(*).
            Assert.Equal(2L, Convert.ToInt64(dal.ExecuteScalar("SELECT COUNT(*) FROM " & table)))
            dal.Close()

            Dim bad As New DataCommandQuery(type, connection) With {.CommandText = "SELECT nope FROM " & table}
            Assert.False(bad.Execute())
            ' The server's error for an unknown column names that column.
            Assert.Contains("nope", bad.ExecuteError)
        Finally
            DropOrders(type, connection, table)
        End Try
    End Sub

    ''' <summary>
    ''' A new empty database on the server for a store, and its connection string (no pooling, so
    ''' the database can be dropped after).
    ''' </summary>
    Private Shared Function CreateStoreDatabase(ByVal type As DataSourceTypes, ByVal connection As String, ByVal name As String) As String
        Dim dal As New DataAccessLayer(type, connection)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        ' Only works when the connection string contains "Database=mirovan" exactly, which both
        ' constants do.
        Return connection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false"
    End Function

    <Theory>
    <InlineData(DataSourceTypes.Postgre, PostgreConnection)>
    <InlineData(DataSourceTypes.MySQL, MariaDBConnection)>
    Public Sub DataStore_MakesItsTablesThenSavesLoadsAndDeletesItsItems(ByVal type As DataSourceTypes, ByVal connection As String)
        Dim name As String = "store_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim storeConnection As String = CreateStoreDatabase(type, connection, name)
        Try
            ' The store connection is shared, so every DataStoreScheduling created afterwards
            ' works on this database.
            DataStore.Open(type, storeConnection)
            Dim store As New DataStoreScheduling
            ' On the new, empty database, Load succeeds with no queries, no changes and no active
            ' schedules.
            Assert.True(store.Load())
            Assert.Equal(0, store.DataQueryCount)
            Assert.False(store.HasChanged())
            Assert.Equal(0, store.GetActiveSchedulesCount())

            ' The file path is only stored, never opened, so it need not exist.
            store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, "/data/orders.csv") With {.QueryName = "orders", .CommandText = "SELECT * FROM orders"})
            store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.Postgre, PostgreConnection) With {.QueryName = "people", .CommandText = "SELECT 1", .SaveResultXMLOption = DataQuery.SaveResultOptions.Data_Output_Directory})
            store.DataReports.Add(New DataReport() With {.ReportName = "sales"})
            store.DataOutputs.Add(New DataOutput() With {.OutputName = "to disk", .SaveResultCSV = True})
            store.DataSources.Add(New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.MySQL, MariaDBConnection) With {.DataSourceName = "shop"})
            store.DataQueryFolders.Add(New DataFolder() With {.FolderName = "Month", .FolderType = DataFolder.FolderTypes.Data_Query_Folder})
            store.DataSchedules.Add(New DataSchedule() With {.Name = "nightly", .Schedule = New DataScheduleBase() With {.Enabled = True}})
            Assert.True(store.HasDataCommandQueriesChanged())
            ' Save clears the changed state for every collection, as HasChanged shows.
            store.Save()
            Assert.False(store.HasChanged())
            ' Data sources are saved through a call of their own, and reload below with name,
            ' connection and type.
            Assert.True(store.SaveDataSources())

            Dim loaded As New DataStoreScheduling
            Assert.True(loaded.Load())
            ' Queries reload in the order they were added, so index 1 is "people".
            Assert.Equal({"orders", "people"}, loaded.DataCommandQueries.Select(Function(q) q.QueryName).ToArray())
            Dim people As DataCommandQuery = loaded.DataCommandQueries(1)
            Assert.Equal(DataSourceTypes.Postgre, people.ResultDataType)
            Assert.Equal("SELECT 1", people.CommandText)
            Assert.Equal(PostgreConnection, people.ConnectionString)
            Assert.Equal(DataQuery.SaveResultOptions.Data_Output_Directory, people.SaveResultXMLOption)
            Assert.Equal("sales", loaded.DataReports.Single().ReportName)
            Assert.True(loaded.DataOutputs.Single().SaveResultCSV)
            Assert.Equal("shop", loaded.DataSources.Single().GetDataName())
            Assert.Equal(MariaDBConnection, loaded.DataSources.Single().ConnectionString)
            Assert.Equal(DataSourceTypes.MySQL, loaded.DataSources.Single().DataSourceType)
            Assert.Equal("Month", loaded.DataQueryFolders.Single().FolderName)
            ' One active schedule, because the saved schedule was enabled.
            Assert.Equal(1, loaded.GetActiveSchedulesCount())

            ' Queries are deleted by name. An unknown name returns False and deletes nothing.
            Assert.False(loaded.DeleteDataCommandQuery("nope"))
            Assert.True(loaded.DeleteDataCommandQuery("orders"))
            Dim after As New DataStoreScheduling
            ' A fresh instance reloads from the database, which proves the deletion was stored.
            Assert.True(after.Load())
            Assert.Equal("people", after.DataCommandQueries.Single().QueryName)

            Dim file As String = Path.Combine(m_Folder, "store.xml")
            after.SaveXML(file)
            Dim saved As New DataSet
            saved.ReadXml(file)
            ' The XML uses the store's table names, so queries appear in data_command_queries with
            ' their name in item_name.
            Assert.Equal("people", saved.Tables("data_command_queries").Rows(0)("item_name"))
        Finally
            ' The shared store is detached before its database is dropped.
            DataStore.Open(DataSourceTypes.None, Nothing)
            Dim dal As New DataAccessLayer(type, connection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    <Theory>
    <InlineData(DataSourceTypes.Postgre, PostgreConnection)>
    <InlineData(DataSourceTypes.MySQL, MariaDBConnection)>
    Public Sub DataStore_SavesAndReloadsExecutionPlans(ByVal type As DataSourceTypes, ByVal connection As String)
        Dim name As String = "store_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim storeConnection As String = CreateStoreDatabase(type, connection, name)
        Try
            DataStore.Open(type, storeConnection)
            Dim store As New DataStoreScheduling
            Assert.True(store.Load())
            Dim plan As New DataExecutionPlan() With {.PlanName = "monthly", .Description = "orders by month"}
            ' The plan's own item, distinct and filter collections are saved together with it.
            plan.PlanItems.Add(New DataExecutionPlanItem("query-guid") With {.ExecutionOrder = 1})
            plan.GetDataDistincts().Add(New DataSetDistinct() With {.TableName = "orders", .ColumnName = "item"})
            plan.GetDataFilters().Add(New DataSetFilter() With {.TableName = "orders", .SelectFilter = "qty > 3"})
            store.DataExecutionPlans.Add(plan)
            Assert.True(store.HasDataExecutionPlansChanged())
            Assert.True(store.SaveDataExecutionPlans())
            ' A successful save clears the changed flag for plans.
            Assert.False(store.HasDataExecutionPlansChanged())

            Dim loaded As New DataStoreScheduling
            Assert.True(loaded.Load())
            Dim reloaded As DataExecutionPlan = loaded.DataExecutionPlans.Single()
            Assert.Equal("monthly", reloaded.PlanName)
            Assert.Equal("orders by month", reloaded.Description)
            Assert.Equal("query-guid", reloaded.PlanItems.Single().DataCommandQueryGUID)
            Assert.Equal("item", reloaded.GetDataDistincts().Single().ColumnName)
            Assert.Equal("orders", reloaded.GetDataDistincts().Single().TableName)
            Assert.Equal("qty > 3", reloaded.GetDataFilters().Single().SelectFilter)
            Assert.True(loaded.DeleteDataExecutionPlan("monthly"))
            ' A fresh store loaded after the delete holds no plans.
            Assert.Equal(0, New DataStoreScheduling().DataExecutionPlansCount)
        Finally
            DataStore.Open(DataSourceTypes.None, Nothing)
            Dim dal As New DataAccessLayer(type, connection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsTheQueryResultAsHtmlReportAndRssFeed()
        MIROVAN.IndigoDQM.AppUI.ShowDataAdmin()
        Dim main As MIROVAN.IndigoDQM.frmDataAdmin = MIROVAN.IndigoDQM.AppUI.ReportingDataView
        ' Reads a member of the form by name through reflection, whether it is public or not.
        Dim member As Func(Of String, Object) = Function(name) GetType(MIROVAN.IndigoDQM.frmDataAdmin).GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(main)
        Try
            Dim tree As System.Windows.Forms.TreeView = DirectCast(member("DataQueriesTreeView"), System.Windows.Forms.TreeView)
            ' The new node goes under the first root node. Its Tag holds the query that the form
            ' runs when the node is selected.
            Dim node As System.Windows.Forms.TreeNode = tree.Nodes(0).Nodes.Add("orders", "orders")
            node.Tag = New DataCommandQuery(DataSourceTypes.CSV, OrdersCsv()) With {.QueryName = "big orders"}
            tree.SelectedNode = node
            ' The text typed into the report editor is the command that runs. The query itself was
            ' built without one.
            DirectCast(member("CommandTextReport"), System.Windows.Forms.Control).Text = "SELECT item, qty FROM orders.csv WHERE qty > 3"
            ' PerformClick runs the same handler a user click would.
            DirectCast(member("ExecuteQueryToolStripButton"), System.Windows.Forms.ToolStripItem).PerformClick()

            Dim html As String = DirectCast(member("HtmlReportViewerControl"), MIROVAN.DataAssetDesigner.HTMLDataReportViewer).ReportText
            Assert.Contains("<table", html)
            Assert.Contains("pen, blue", html)
            Assert.Contains("pad", html)
            ' ink has qty 2, so the filter leaves it out of the report.
            Assert.DoesNotContain("ink", html)

            Dim feed As New System.Xml.XmlDocument
            feed.LoadXml(DirectCast(member("RssDataReportViewer"), MIROVAN.DataAssetDesigner.HTMLDataReportViewer).ReportText)
            ' The feed's channel title comes from QueryName.
            Assert.Equal("big orders", feed.SelectSingleNode("/rss/channel/title").InnerText)
            Dim items As System.Xml.XmlNodeList = feed.SelectNodes("/rss/channel/item")
            ' One RSS item per result row. Item 2 is the pad row, with its first column as subject
            ' and "column: value" pairs joined by "; " as content.
            Assert.Equal(2, items.Count)
            Dim item As New MIROVAN.RSSFeedEngine.RSSItem
            Assert.True(item.LoadXML(items(1)))
            Assert.Equal("pad", item.Subject)
            Assert.Equal("item: pad; qty: 7", item.Content)
        Finally
            ' The form is closed in Finally so it does not outlive a failed assertion.
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DataStore_ReportsAStoreItCannotReach()
        ' Wrong credentials with pooling off. The enum here comes from a different namespace, so
        ' it is written out in full.
        Dim store As New DataStore With {.DataSourceType = MIROVAN.DataConnect.Core.DataSourceTypes.Postgre, .ConnectionString = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=wrong;Database=mirovan;Pooling=false"}
        Assert.False(store.Load())
        Assert.False(store.LoadedDataCommandQueries)
        ' A store that cannot connect reports failure and loads no queries, rather than throwing.
        Assert.Equal(0, store.DataQueryCount)
    End Sub

    <Fact>
    Public Sub DataProcessing_LoadsDataFilesForTheDesigners()
        Dim processing As New DataProcessing
        ' The file path is loaded through the SQL command, with the id compared as text.
        Assert.True(processing.TryLoadData(OrdersCsv(), "SELECT item FROM orders WHERE id = '3'"))
        Assert.True(processing.HasLoaded)
        Assert.Equal("pad", DirectCast(processing.DataResult, DataSet).Tables(0).Rows.Cast(Of DataRow).Single()("item"))
        Assert.StartsWith("<?xml", processing.DataXML)
        Assert.Contains("<item>pad</item>", processing.DataXML)
        Assert.Contains("xs:element", processing.DataXSD)

        ' TryLoadDataFile loads the whole file with no query. The JSON array becomes the "order"
        ' table.
        Assert.True(processing.TryLoadDataFile(DataSourceTypes.JSon, OrdersJson()))
        Assert.Equal(3, DirectCast(processing.DataResult, DataSet).Tables("order").Rows.Count)
        Assert.Contains("{", processing.DataJSon)
        ' GetInferredXSD takes XML text, not a path.
        Assert.Contains("xs:schema", DataProcessing.GetInferredXSD(File.ReadAllText(OrdersXml())))

        Assert.False(processing.TryLoadData(Path.Combine(m_Folder, "missing.csv"), ""))
        Assert.True(processing.HasError)
        ' A failed load clears HasLoaded even though an earlier load succeeded, and the status
        ' message names the file.
        Assert.False(processing.HasLoaded)
        Assert.Contains("missing.csv", processing.StatusMessage)
    End Sub

    <Fact>
    Public Sub DataSource_OpensFilesAndDatabasesAndRefusesWhatIsMissing()
        Assert.True(New DataSource(DataSourceTypes.CSV, OrdersCsv()).Open())
        ' A missing file is refused with False rather than an exception.
        Assert.False(New DataSource(DataSourceTypes.XML, Path.Combine(m_Folder, "missing.xml")).Open())
        Dim database As New DataSource(DataSourceTypes.Postgre, PostgreConnection)
        Assert.True(database.Open())
        Assert.True(database.IsOpen)
        ' For a database source, Name is the database from the connection string.
        Assert.Equal("mirovan", database.Name)
        database.Close()
        Assert.False(database.IsOpen)
        ' Wrong credentials make Open return False.
        Assert.False(New DataSource(DataSourceTypes.MySQL, MariaDBConnection.Replace("Pwd=mirovan", "Pwd=wrong")).Open())
    End Sub

    <Fact>
    Public Sub ConnectionBuilder_ReadsServerAndDatabaseFromItsConnectionString()
        Dim builder As New DataConnectionBuilder(DataSourceTypes.MySQL, MariaDBConnection)
        Assert.Equal("127.0.0.1", builder.DataServerName)
        Assert.Equal("mirovan", builder.DatabaseName)
        ' Setting ConnectionString parses it again. GetKey finds "Database" from the lowercase
        ' "database".
        builder.ConnectionString = "Server=db.local;Database=sales"
        Assert.Equal("db.local", builder.DataServerName)
        Assert.Equal("sales", builder.GetKey("database"))
    End Sub

    <Fact>
    Public Sub DataCsvAndSchema_ReadCsvAndXmlIntoDataSets()
        Dim csv As New DataCSV(OrdersCsv())
        ' RowCount leaves out the header line.
        Assert.Equal(3, csv.RowCount)
        Assert.Equal("pen, blue", csv.DataTable.Rows(0)("item"))
        Assert.Contains("<item>ink</item>", csv.GetXML())
        Assert.Contains("""pen, blue""", csv.GetCSV())
        ' Round trip: XML back to CSV gives the unquoted line "2,ink,2".
        Assert.Contains("2,ink,2", DataCSV.XMLToCSV(csv.GetXML()))

        Dim schema As New DataSchema
        ' The table is named after the file name without its extension.
        Assert.Equal(3, schema.GetDataSetFromCSV(OrdersCsv()).Tables("orders").Rows.Count)
        Assert.Equal("a & b", schema.GetDataSetFromXML(OrdersXml()).Tables("order").Rows(0)("note"))
    End Sub

    Private Shared Function OrdersSet() As DataSet
        Dim data As New DataSet("shop")
        Dim orders As DataTable = data.Tables.Add("orders")
        orders.Columns.Add("id", GetType(Integer))
        orders.Columns.Add("item")
        orders.Columns.Add("qty", GetType(Integer))
        orders.Rows.Add(1, "pen", 5)
        orders.Rows.Add(2, "ink", 2)
        orders.Rows.Add(3, "pen", 7)
        Dim lines As DataTable = data.Tables.Add("lines")
        lines.Columns.Add("order_id", GetType(Integer))
        lines.Columns.Add("text")
        lines.Rows.Add(1, "first")
        ' Nested makes each order's lines appear inside that order in GetXml.
        data.Relations.Add("order_lines", orders.Columns("id"), lines.Columns("order_id")).Nested = True
        Return data
    End Function

    <Fact>
    Public Sub FilterDistinctAndRelations_WorkOnTheResultTables()
        Dim filter As New DataSetFilter() With {.TableName = "orders", .SelectFilter = "qty > 3", .SortOrder = "qty DESC"}
        Dim filtered As DataTable = filter.GetDataTable(OrdersSet())
        ' "qty > 3" keeps 5 and 7, and "qty DESC" sorts them as 7, 5.
        Assert.Equal({7, 5}, filtered.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("qty"))).ToArray())
        filter.RowLimit = 1
        ' RowLimit caps the filtered table at one row.
        Assert.Equal(1, filter.GetDataTable(OrdersSet()).Rows.Count)

        Dim distinct As New DataTableDistinct() With {.ColumnName = "item"}
        ' Values keep the order of first appearance: pen, ink, pen gives pen, ink.
        Assert.Equal({"pen", "ink"}, distinct.GetDataTable(OrdersSet(), "orders").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("item"))).ToArray())

        Dim data As DataSet = OrdersSet()
        Dim table As DataTable = DataProcessing.RemoveDataRelations(data, data.Tables("orders"))
        ' The relation is kept but made not nested, and the returned table keeps all three rows.
        Assert.False(data.Relations("order_lines").Nested)
        Assert.Equal(3, table.Rows.Count)
        ' Newlines and spaces are stripped, so the check does not depend on indentation. The lines
        ' element must no longer follow the first order inside it.
        Assert.DoesNotContain("<orders><id>1</id><item>pen</item><qty>5</qty><lines>", data.GetXml().Replace(vbLf, "").Replace(" ", ""))
    End Sub

    <Fact>
    Public Sub Queries_SearchFindsTheQueriesHoldingTheText()
        Dim queries As New DataCommandQueries
        queries.Add(New DataCommandQuery(DataSourceTypes.CSV, "a.csv") With {.QueryName = "orders by month", .CommandText = "SELECT * FROM a"})
        queries.Add(New DataCommandQuery(DataSourceTypes.CSV, "b.csv") With {.QueryName = "people", .CommandText = "SELECT * FROM orders"})
        queries.Add(New DataCommandQuery(DataSourceTypes.CSV, "c.csv") With {.QueryName = "stock", .CommandText = "SELECT * FROM c"})
        ' With no field named, the text is found in the first query's QueryName and in the second
        ' query's CommandText.
        Assert.Equal({"orders by month", "people"}, queries.Search("orders").Select(Function(q) q.QueryName).ToArray())
        ' Limited to QueryName with Standard criteria, "PEOPLE" still matches "people", so the
        ' match ignores case.
        Assert.Equal({"people"}, queries.Search("PEOPLE", "QueryName", SearchCriteria:=MIROVAN.DataEngine.Core.EngineCollectionBase(Of DataCommandQuery).SearchCriteria.Standard).Select(Function(q) q.QueryName).ToArray())
        Assert.Empty(queries.Search("nothing like it"))
    End Sub

    <Fact>
    Public Sub Convertors_TurnCsvJsonAndHtmlIntoXmlAndBack()
        Dim xml As String = MIROVAN.DataAssetEngine.DataConvertor.CSV.CSVToXML(File.ReadAllText(OrdersCsv()))
        Assert.Contains("<item>pen, blue</item>", xml)
        Assert.Contains("<qty>7</qty>", xml)

        Dim fromJson As String = MIROVAN.DataAssetEngine.DataConvertor.JSon.GetXMLData(File.ReadAllText(OrdersJson()))
        ' The JSON is wrapped in a root element, and each array element repeats as an "order"
        ' element.
        Assert.Contains("<root><order><id>1</id><item>pen</item></order>", fromJson)
        Assert.Contains("""item"": ""ink""", MIROVAN.DataAssetEngine.DataConvertor.JSon.XmlToJSON(fromJson))
        ' A top-level array has no name, so its elements become "Item" elements under root.
        Assert.Equal(2, MIROVAN.DataAssetEngine.DataConvertor.JSon.JSonToXML("[{""a"":1},{""a"":2}]").SelectNodes("/root/Item").Count)

        ' The unclosed td and br tags must come out as well-formed XML that LoadXml accepts, with
        ' both cells kept.
        Dim html As String = MIROVAN.DataAssetEngine.DataConvertor.HTML.HTMLToXML("<table><tr><td>pen<td>ink</table><br>")
        Dim document As New System.Xml.XmlDocument
        document.LoadXml(html)
        Assert.Equal(2, document.SelectNodes("//td").Count)
    End Sub

End Class
