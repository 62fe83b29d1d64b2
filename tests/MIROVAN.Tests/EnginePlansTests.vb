Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core
Imports EngineXPath = MIROVAN.DataAssetEngine.XPath

''' <summary>
''' The data asset engine: execution plans run their queries and write their outputs and
''' log, schedules say when they are due and the store's scheduler runs them, file packages zip their
''' files, query snapshots are kept in the store, and the XPath, XQuery and Python helpers work.
''' Test data is written by the tests into a temporary folder; the store tests use a database of
''' their own on the PostgreSQL server on loopback.
''' </summary>
Public Class EnginePlansTests
    Inherits LicensedTest

    ''' <summary>
    ''' Server connection on loopback used for creating and dropping the per-test store databases.
    ''' WithStore derives each store connection from it by replacing the text "Database=mirovan", so
    ''' that key must stay spelled exactly as it is here.
    ''' </summary>
    Private Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"

    ''' <summary>
    ''' Each instance makes its own folder, and xUnit builds a new instance for every test, so tests
    ''' never share data files.
    ''' </summary>
    Private ReadOnly m_Folder As String

    Public Sub New()
        ' The "N" format gives 32 hex digits with no dashes, so the folder name is one plain
        ' token.
        m_Folder = Path.Combine(Path.GetTempPath(), "engineplans-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Folder)
    End Sub

    ''' <summary>
    ''' Overwrites any file of the same name and returns the full path, which the callers use as a
    ''' data source location.
    ''' </summary>
    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Function OrdersCsv() As String
        ' Three data rows with qty 5, 2 and 7, so "qty > 3" keeps ids 1 and 3. The quoted "pen,
        ' blue" field checks that an embedded comma stays inside one value. Each call rewrites the
        ' same file and returns the same path.
        Return WriteFile("orders.csv", "id,item,qty" & vbLf & "1,""pen, blue"",5" & vbLf & "2,ink,2" & vbLf & "3,pad,7" & vbLf)
    End Function

    ''' <summary>
    ''' Builds one CSV query per command, all reading the same orders.csv. Plan items find queries
    ''' by GUID, so "g2" means the second command passed in, whatever order the plan runs them in.
    ''' </summary>
    Private Function Queries(ByVal ParamArray commands() As String) As DataCommandQueries
        Dim csv As String = OrdersCsv()
        Dim list As New DataCommandQueries
        For index As Integer = 0 To commands.Length - 1
            ' The index is 0-based, so names and GUIDs start at q1 and g1.
            list.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "q" & (index + 1), .GUID = "g" & (index + 1), .CommandText = commands(index)})
        Next
        Return list
    End Function

    ''' <summary>
    ''' Runs the test body on a store database of its own, made and dropped here.
    ''' </summary>
    Friend Shared Sub WithStore(ByVal body As Action)
        ' The first 8 hex digits of a GUID give a short name that is unique per run. The letter
        ' prefix keeps it a valid unquoted database identifier.
        Dim name As String = "plans_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
        ' The database is created through the server's default database, and that connection is
        ' closed before the store opens the new one.
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        Try
            ' With pooling off, no idle connection to this database survives the body, which DROP
            ' DATABASE in the Finally block requires.
            DataStore.Open(DataSourceTypes.Postgre, PostgreConnection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false")
            body()
        Finally
            ' DataStore.Open is shared state. Resetting it to None detaches every later store from
            ' this database before the database is dropped.
            DataStore.Open(DataSourceTypes.None, Nothing)
            ' The drop has to run from the default database, because the database being dropped
            ' cannot be the one connected to.
            dal = New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Plan_RunsItsQueriesInTheOrderOfItsItemsAndWritesItsResultFiles()
        ' The XML result goes to the output directory under the plan name, with its XSD beside it.
        ' JSON and XLSX go to fixed files. The Python script prints the number of result tables.
        Dim plan As New DataExecutionPlan() With {.PlanName = "orders plan", .GUID = Guid.NewGuid().ToString(),
            .SaveResultXML = True, .SaveResultXSD = True, .SaveResultXMLOption = DataQuery.SaveResultOptions.Data_Output_Directory, .SaveResultXMLLocation = m_Folder,
            .SaveResultJSon = True, .SaveResultJSonLocation = Path.Combine(m_Folder, "out.json"),
            .SaveResultXLSX = True, .SaveResultXLSXLocation = Path.Combine(m_Folder, "out.xlsx"),
            .PythonEnabled = True, .PythonText = "print(data.Tables.Count)"}
        ' The item collection is given the plan it belongs to.
        plan.PlanItems = New DataExecutionPlanItems(plan)
        ' ExecutionOrder 1 makes the query with GUID g2 run first, even though its command was
        ' passed second.
        plan.PlanItems.Add(New DataExecutionPlanItem("g2") With {.ExecutionOrder = 1})
        plan.PlanItems.Add(New DataExecutionPlanItem("g1") With {.ExecutionOrder = 2})
        ' The disabled g3 points at the broken "SELECT nope FROM" command, so a normal run must
        ' skip it.
        plan.PlanItems.Add(New DataExecutionPlanItem("g3") With {.ExecutionOrder = 3, .IsEnabled = False})
        Dim statuses As New List(Of String)
        ' Collects every progress message. The assertion below keeps only the ones it checks.
        AddHandler plan.ExecuteProgress, Sub(sender, e) statuses.Add(e.Message)

        ' With False as the first argument, disabled items are skipped, so the broken third
        ' command never runs. ExecuteError is shown as the failure message.
        Assert.True(plan.Execute(False, False, Queries("SELECT item, qty FROM orders WHERE qty > 3", "SELECT id FROM orders", "SELECT nope FROM")), plan.ExecuteError)

        Assert.True(plan.HasOutputData())
        Assert.False(plan.HasError)
        ' ExecutedCount counts plan runs, not queries: two queries ran here and the count is 1.
        Assert.Equal(1, plan.ExecutedCount)
        Assert.Equal(100, plan.Progress)
        ' q2 returns all 3 ids, and q1 returns 2 rows (qty 5 and 7). The script then prints "2"
        ' for the two result tables, and the total is 3 + 2 = 5 rows.
        Assert.Equal({"Executing q2", "q2: 3 rows", "Executing q1", "q1: 2 rows", "2", "5 rows"}, statuses.Where(Function(m) m.StartsWith("Executing q") OrElse m.Contains("rows") OrElse m = "2").ToArray())
        Dim result As New DataSet
        ' The XML file is named from PlanName plus ".xml" in the output directory.
        result.ReadXml(Path.Combine(m_Folder, "orders plan.xml"))
        ' Table 0 holds q2's ids because result tables follow execution order, not command order.
        Assert.Equal({"1", "2", "3"}, result.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("id").ToString()).ToArray())
        Assert.Equal({"pen, blue", "pad"}, result.Tables(1).Rows.Cast(Of DataRow).Select(Function(r) r("item").ToString()).ToArray())
        Assert.True(File.Exists(Path.Combine(m_Folder, "orders plan.xsd")))
        Assert.Contains("""pen, blue""", File.ReadAllText(Path.Combine(m_Folder, "out.json")))
        Using book As New ClosedXML.Excel.XLWorkbook(Path.Combine(m_Folder, "out.xlsx"))
            Assert.Equal(2, book.Worksheets.Count)
            ' Sheet 2 is q1's result: row 1 is the header, row 2 is "pen, blue" and row 3 is
            ' "pad".
            Assert.Equal("pad", book.Worksheet(2).Cell(3, 1).GetString())
        End Using

        ' With ExecuteAll the disabled item runs too, and its broken command fails the plan.
        Assert.False(plan.Execute(True, True, Queries("SELECT item FROM orders", "SELECT id FROM orders", "SELECT nope FROM")))
        ' The failed run sets HasError, and its error text names the failing query q3.
        Assert.True(plan.HasError)
        Assert.Contains("q3", plan.ExecuteError)
        ' The failed run is still counted, so the count goes from 1 to 2.
        Assert.Equal(2, plan.ExecutedCount)
        ' A plan with no items and no queries reports failure rather than success.
        Assert.False(New DataExecutionPlan().Execute(False, False, New DataCommandQueries))
    End Sub

    <Fact>
    Public Sub Plan_ChecksAndTestsItsQueriesAndLogsWhatFails()
        ' With EnableLog set, the log goes into a folder named after the plan's GUID. A fresh GUID
        ' means the log holds only this test's entries.
        Dim plan As New DataExecutionPlan() With {.PlanName = "checked", .GUID = Guid.NewGuid().ToString(), .EnableLog = True}
        Assert.True(plan.Check(Queries("SELECT * FROM orders")))
        ' The second query, q2, has empty command text, so Check fails for the whole list.
        Assert.False(plan.Check(Queries("SELECT * FROM orders", "")))
        Assert.True(plan.Test(Queries("SELECT id FROM orders")))
        Assert.False(File.Exists(Path.Combine(m_Folder, "checked.xml")))

        Dim log As New XmlDocument
        log.Load(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "DataAssetEngine", "Data", plan.GUID, "DataExecutionPlanLog.xml"))
        Dim entries As XmlNodeList = log.SelectNodes("/DataExecutionPlanLog/Entry")
        ' The passing Check and Test calls log nothing. Only the failed Check adds one error
        ' entry.
        Assert.Equal(1, entries.Count)
        Assert.Equal("Log_Error", entries(0).SelectSingleNode("LogLevel").InnerText)
        Assert.Contains("q2: The Data Command Text is empty.", entries(0).SelectSingleNode("Message").InnerText)
    End Sub

    <Fact>
    Public Sub Plan_WritesTheDataOutputsOfTheStoreAndSnapshotsItsQueries()
        WithStore(
            Sub()
                Dim store As New DataStore
                ' The store is initialized before items are added to its collections.
                store.Initialize()
                Dim csvOut As New DataOutput("csv-out") With {.GUID = Guid.NewGuid().ToString(), .SaveResultCSV = True, .SaveResultCSVLocation = Path.Combine(m_Folder, "out.csv")}
                Dim xmlOut As New DataOutput("xml-out") With {.GUID = Guid.NewGuid().ToString(), .SaveResultXML = True, .SaveResultXMLOption = DataQuery.SaveResultOptions.Data_Output_Directory, .SaveResultXMLLocation = m_Folder}
                store.DataOutputs.Add(csvOut)
                store.DataOutputs.Add(xmlOut)
                ' The outputs are written to the test database and read back through a separate
                ' collection, which keeps insertion order.
                Assert.True(store.SaveDataOutputs(), "save outputs")
                Dim outputs As New DataOutputs
                Assert.True(outputs.LoadAll(), "load outputs")
                Assert.Equal({"csv-out", "xml-out"}, outputs.Select(Function(o) o.OutputName).ToArray())
                store.DataSources.Add(New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.CSV, m_Folder) With {.DataSourceName = "orders folder"})
                Assert.True(store.SaveDataSources(), "save sources")
                Dim sources As New MIROVAN.DataAssetEngine.DataSourceConnections
                Assert.True(sources.LoadAll(), "load sources")
                Assert.Equal("orders folder", sources.Single().GetDataName())

                ' EnableSnapShot makes the run store a snapshot of each query under its ID.
                ' ResultCSVWithHeader puts the column names on the first CSV line.
                Dim plan As New DataExecutionPlan() With {.PlanName = "out plan", .GUID = Guid.NewGuid().ToString(), .EnableLog = True, .EnableSnapShot = True, .ResultCSVWithHeader = True}
                plan.DataOutputItems = New DataOutputItems(plan)
                ' Output items refer to store outputs by GUID.
                plan.DataOutputItems.Add(New DataOutputItem(csvOut.GUID))
                ' An unknown GUID is logged as "Data Output not found" and does not fail the run.
                plan.DataOutputItems.Add(New DataOutputItem("no such output"))
                ' The disabled xml-out writes nothing, so no "out plan.xml" appears.
                plan.DataOutputItems.Add(New DataOutputItem(xmlOut.GUID) With {.Enabled = False})
                Dim planQueries As DataCommandQueries = Queries("SELECT item, qty FROM orders WHERE qty > 3")
                ' ID 7 keys the snapshots below. It is set by hand because this query was never
                ' saved in the store.
                planQueries(0).ID = 7
                Assert.True(plan.Execute(False, False, planQueries), plan.ExecuteError)

                ' Normalizes line endings on both sides. An LF-only file becomes CRLF, and a CRLF
                ' file first turns "a\r\n" into "a\r\r\n", which the second Replace folds back to
                ' "a\r\n".
                Assert.Equal("item,qty" & vbCrLf & """pen, blue"",5" & vbCrLf & "pad,7" & vbCrLf, File.ReadAllText(Path.Combine(m_Folder, "out.csv")).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
                Assert.False(File.Exists(Path.Combine(m_Folder, "out plan.xml")))
                Dim log As String = File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "DataAssetEngine", "Data", plan.GUID, "DataExecutionPlanLog.xml"))
                Assert.Contains("Data Output not found: no such output", log)
                Assert.Contains("Executed: 2 rows", log)

                ' The plan's run left a snapshot of its query; a second one is taken here.
                Dim later As New DataCommandSnapshot() With {.DataCommandQueryID = 7, .CommandText = "SELECT 2", .ResultXML = "<r/>"}
                ' Adds a second, newer snapshot for query 7 beside the one the plan run left.
                Assert.True(later.SaveSnapshot())
                Dim snapshots As New DataCommandSnapshot
                ' In the default order, SelectSnapshots loads the newest snapshot ("SELECT 2").
                ' Sort_Row_Asc below loads the oldest, which is the plan's snapshot.
                Assert.True(snapshots.SelectSnapshots(7))
                Assert.Equal("SELECT 2", snapshots.CommandText)
                Assert.True(snapshots.SelectSnapshots(7, DataSource.DataRowSortOrder.Sort_Row_Asc))
                Assert.Equal("SELECT item, qty FROM orders WHERE qty > 3", snapshots.CommandText)
                Assert.Contains("pen, blue", snapshots.ResultXML)
                Dim first As Integer = snapshots.ID
                Assert.True(snapshots.LoadSnapshot(first))
                Assert.Equal(7, snapshots.DataCommandQueryID)
                Dim deleted As Integer
                ' The number of removed rows comes back through the ByRef argument.
                Assert.True(snapshots.DeleteSnapshot(first, deleted))
                Assert.Equal(1, deleted)
                Assert.False(snapshots.LoadSnapshot(first))
                ' Query 8 has no snapshots, so the call returns False.
                Assert.False(snapshots.SelectSnapshots(8))
                ' Only the later snapshot is left for query 7, so exactly one more row is deleted.
                Assert.True(snapshots.DeleteSnapshots(7, deleted))
                Assert.Equal(1, deleted)
                Assert.False(snapshots.SelectSnapshots(7))

                ' A schedule must reload with its Enabled flag intact.
                store.DataSchedules.Add(New DataSchedule() With {.Name = "nightly", .Schedule = New DataScheduleBase() With {.Enabled = True}})
                Assert.True(store.SaveDataSchedules())
                Dim schedules As New DataSchedules
                Assert.True(schedules.LoadAll())
                Assert.True(schedules.Single().Schedule.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Schedule_IsDueFromItsStartIntervalAndEnabledState()
        ' Midnight today. The daily and once schedules below place their times relative to it.
        Dim today As Date = Date.Today
        ' A period schedule every 10 minutes, started yesterday and never run, is due at once.
        Dim every As New DataScheduleBase() With {.Enabled = True, .StartTime = today.AddDays(-1), .Interval = DataScheduleBase.ScheduleIntervals.Schedule_Period,
                                                  .Period = DataScheduleBase.SchedulePeriods.Schedule_Minutes, .EveryPeriod = 10}
        Assert.True(every.IsScheduleDue())
        ' The last run was 5 minutes ago, so the schedule is not due now. Six minutes later, 11
        ' minutes will have passed and it is due.
        every.LastExecuted = Now.AddMinutes(-5)
        Assert.False(every.IsScheduleDue())
        Assert.True(every.IsScheduleDue(Now.AddMinutes(6)))
        ' A moment before StartTime is never due.
        Assert.False(every.IsScheduleDue(today.AddDays(-2)))
        every.EndTimeEnabled = True
        every.EndTime = today
        ' With EndTime enabled and set to midnight today, a later moment is not due even though
        ' the interval has passed.
        Assert.False(every.IsScheduleDue(today.AddDays(1)))
        every.Enabled = False
        Assert.False(every.IsScheduleDue(Now.AddMinutes(6)))

        ' With no interval set, this schedule fires daily at the time of day in EveryTime, 09:00.
        Dim daily As New DataScheduleBase() With {.Enabled = True, .StartTime = today.AddDays(-7), .EveryTime = today.AddHours(9)}
        ' 08:00 comes before the daily time, so it is not due. 10:00 comes after it and is due.
        Assert.False(daily.IsScheduleDue(today.AddHours(8)))
        Assert.True(daily.IsScheduleDue(today.AddHours(10)))
        ' A run at 09:30 already covers today, so 10:00 is not due. 09:00 tomorrow is due again.
        daily.LastExecuted = today.AddHours(9.5)
        Assert.False(daily.IsScheduleDue(today.AddHours(10)))
        Assert.True(daily.IsScheduleDue(today.AddDays(1).AddHours(9)))
        daily.OnMon = True
        ' DayOfWeek counts Sunday as 0, so this always lands on the next Sunday. On a Wednesday
        ' (3) it adds 4 days, and on a Sunday it adds 7 days, never 0.
        Dim sunday As Date = today.AddDays(7 - CInt(today.DayOfWeek))
        Assert.False(daily.IsScheduleDue(sunday.AddHours(10)))
        ' With OnMon set, Sunday is skipped and the Monday after it is due.
        Assert.True(daily.IsScheduleDue(sunday.AddDays(1).AddHours(10)))

        ' Schedule_Once runs at RunOn, noon. It is not due before noon and not due after it has
        ' executed once.
        Dim once As New DataScheduleBase() With {.Enabled = True, .Task = DataScheduleBase.ScheduleTasks.Schedule_Once, .StartTime = today, .RunOn = today.AddHours(12)}
        Assert.False(once.IsScheduleDue(today.AddHours(11)))
        Assert.True(once.IsScheduleDue(today.AddHours(13)))
        once.LastExecuted = today.AddHours(13)
        Assert.False(once.IsScheduleDue(today.AddHours(14)))
    End Sub

    <Fact>
    Public Sub Scheduler_RunsTheStoresDuePlans()
        Dim store As New DataStoreScheduling
        store.Initialize()
        ' Due because the schedule started an hour ago and has never run. The idle plan has no
        ' schedule at all.
        Dim due As New DataExecutionPlan() With {.PlanName = "due", .DataCommandQueries = Queries("SELECT id FROM orders"),
                                                 .DataSchedule = New DataScheduleBase() With {.Enabled = True, .StartTime = Now.AddHours(-1), .Interval = DataScheduleBase.ScheduleIntervals.Schedule_Period, .EveryPeriod = 3600}}
        Dim idle As New DataExecutionPlan() With {.PlanName = "idle", .DataCommandQueries = Queries("SELECT id FROM orders")}
        store.DataExecutionPlans.Add(due)
        store.DataExecutionPlans.Add(idle)
        ' CheckSchedule reports whether any plan in the store is due.
        Assert.True(store.CheckSchedule())
        Dim finished As New Threading.ManualResetEvent(False)
        ' The event is raised when the background run ends. WaitOne below waits for it for up to
        ' 20 seconds.
        AddHandler store.ScheduleExecuteComplete, Sub(sender, e) finished.Set()

        store.EnableScheduling()
        Try
            Assert.True(DataStoreScheduling.IsScheduling)
            ' While scheduling is on, CanRunSchedules is False.
            Assert.False(DataStoreScheduling.CanRunSchedules())
            Assert.True(finished.WaitOne(20000))
        Finally
            ' Scheduling is switched off in Finally so a timed-out wait cannot leave the scheduler
            ' running into other tests.
            store.DisableScheduling()
        End Try

        ' Both the plan and its schedule count the one run, and the plan without a schedule stays
        ' untouched.
        Assert.Equal(1, due.ExecutedCount)
        Assert.Equal(1, due.DataSchedule.ExecutedCount)
        Assert.Equal(0, idle.ExecutedCount)
        Assert.Contains("due: Executed", store.ScheduleLog.Single())
        ' Right after its run the plan is no longer due, and schedules may be run again.
        Assert.False(store.CheckSchedule())
        Assert.True(DataStoreScheduling.CanRunSchedules())
    End Sub

    <Fact>
    Public Sub FilePackage_IncludesFilesAndZipsThem()
        Dim files As String = Path.Combine(m_Folder, "files")
        Directory.CreateDirectory(files)
        File.WriteAllText(Path.Combine(files, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(files, "b.txt"), "beta")
        ' GetZipFilename turns the slash in Name into an underscore: "orders_pkg.zip" under
        ' Location.
        Dim package As New FilePackage() With {.Name = "orders/pkg", .ZIPCompressed = True, .Location = m_Folder}
        ' Loading the folder adds a.txt and b.txt, and loading the file adds orders.csv. The
        ' missing path adds no included file, so the count is 3.
        package.Load(files)
        package.Load(OrdersCsv())
        package.Load(Path.Combine(m_Folder, "missing.csv"))
        Assert.Equal(3, package.GetIncludedCount())
        ' Excluding b.txt leaves two entries in the zip.
        package.FileItems.First(Function(i) i.Name = "b.txt").Included = False

        Dim zipFile As String = Path.Combine(m_Folder, "out_pkg.zip")
        package.Save(zipFile)
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(zipFile)
            Assert.Equal({"a.txt", "orders.csv"}, zip.EntryFileNames.OrderBy(Function(n) n).ToArray())
            Using reader As New StreamReader(zip("a.txt").OpenReader())
                Assert.Equal("alpha", reader.ReadToEnd())
            End Using
        End Using
        Assert.Equal(2, package.PackageCount)

        Assert.Equal(Path.Combine(m_Folder, "orders_pkg.zip"), package.GetZipFilename())
        ' Execute writes to GetZipFilename, which does not exist before the call.
        Assert.False(package.Exists())
        Assert.True(package.Execute())
        Assert.True(package.Exists())
        Assert.True(package.HasExecuted)
        ' With a path argument, Exists checks that path instead of the package's own.
        Assert.False(package.Exists("/nope/x.zip"))

        Dim empty As New FilePackage() With {.Location = m_Folder}
        ' A package with no files fails, and its status text says "no file".
        Assert.False(empty.Execute())
        Assert.True(empty.HasError)
        Assert.Contains("no file", empty.ExecuteStatus.Status)
    End Sub

    Private Shared Function OrdersDocument() As XmlDocument
        Dim doc As New XmlDocument
        ' Two orders with qty 5 and 2, whose sum is 7. The first note holds markup inside CDATA.
        doc.LoadXml("<orders><order><item>A1</item><qty>5</qty><note><![CDATA[hello <b>]]></note></order><order><item>B2</item><qty>2</qty></order></orders>")
        Return doc
    End Function

    <Fact>
    Public Sub XPath_ReadsNodesOfADocumentAndOfAnElement()
        Dim doc As XmlDocument = OrdersDocument()
        ' From the document, the path steps start at the root element. From an element, they start
        ' at its children.
        Assert.Equal("A1", EngineXPath.GetNodeText(doc, "orders", "order", "item"))
        Assert.Equal("A1", EngineXPath.GetNodeText(doc.DocumentElement, "order", "item"))
        ' CDATA content comes back as its raw text, unescaped.
        Assert.Equal("hello <b>", EngineXPath.GetNodeText(doc, "orders", "order", "note"))
        Assert.True(EngineXPath.NodeExists(doc, "orders", "order"))
        Assert.False(EngineXPath.NodeExists(doc, "orders", "missing"))
        ' A missing node gives Nothing from GetNodeText, but an empty string from GetNodeItemXML.
        Assert.Null(EngineXPath.GetNodeText(doc.DocumentElement, "missing"))
        ' A single step name still finds the qty element nested two levels down.
        Assert.Equal("qty", EngineXPath.GetNode(doc, "qty").Name)
        ' XPath positions are 1-based, so order[2] is the B2 order.
        Assert.Equal("B2", EngineXPath.GetNode(doc.DocumentElement, "order[2]", "item").InnerText)
        Assert.Equal("<item>A1</item>", EngineXPath.GetNodeItemXML(doc, "orders", "order", "item"))
        Assert.Equal("", EngineXPath.GetNodeItemXML(doc, "missing"))
        ' A numeric result is returned as text: 5 + 2 gives "7".
        Assert.Equal("7", EngineXPath.Evaluate(XPathExpression.Compile("sum(//qty)"), doc.CreateNavigator()))
        ' A node-set comes back as its text values joined by LF. With the fourth argument True,
        ' the outer XML of each node is joined with no separator.
        Assert.Equal("A1" & vbLf & "B2", EngineXPath.Evaluate(XPathExpression.Compile("//item"), doc.CreateNavigator()))
        Assert.Equal("<item>A1</item><item>B2</item>", EngineXPath.Evaluate(XPathExpression.Compile("//item"), doc.CreateNavigator(), Nothing, True))
        ' Execute here applies a regular expression and returns the first capture group, which is
        ' the digits after "year ".
        Assert.Equal("2026", EngineXPath.Execute("year (\d+)", "the year 2026"))
        Assert.True(EngineXPath.Validate("//order[qty > 3]"))
        ' Validate returns False for an expression that does not compile, rather than throwing.
        Assert.False(EngineXPath.Validate("//["))
    End Sub

    <Fact>
    Public Sub Python_RunsScriptsAndCapturesWhatTheyPrint()
        Using host As New PythonScriptHost()
            ' Execute returns the value of the last expression: 1 + 2 * 3 = 7.
            Assert.Equal(7, CInt(host.Execute("1+2*3")))
            ' A registered variable becomes a script global. Names assigned in one Execute stay
            ' visible in the next on the same host.
            host.RegisterVariable("qty", 7)
            host.Execute("r = qty * 10")
            Assert.Equal(70, CInt(host.Execute("r")))
            host.Execute("print('hi')" & vbLf & "print(r)")
            ' Output from both print calls is collected in order. CRLF is folded to LF so either
            ' line ending compares equal.
            Assert.Equal("hi" & vbLf & "70" & vbLf, host.GetOutput().Replace(vbCrLf, vbLf))
            Assert.True(host.Validate("x = 1"))
            Assert.False(host.Validate("def (:"))
            ' Invalid syntax makes Validate return False, but makes Execute throw DataScriptError.
            Assert.Throws(Of DataScriptError)(Function() host.Execute("def (:"))
        End Using

        ' The list holds functions such as sqrt, cos and floor, but not the constant pi.
        Dim functions As List(Of String) = PythonFunctions.GetFunctions()
        Assert.Contains("sqrt", functions)
        Assert.Contains("cos", functions)
        Assert.Contains("floor", functions)
        Assert.DoesNotContain("pi", functions)
    End Sub

End Class
