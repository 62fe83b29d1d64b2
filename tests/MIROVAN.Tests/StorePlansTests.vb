Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.IndigoDQM

''' <summary>
''' The data store shared by programs, stored plans and their outputs, and the store's windows.
''' Store tests use a database of their own on the PostgreSQL server on loopback;
''' the window tests remove what they add to the program's store.
''' </summary>
Public Class StorePlansTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' A per-instance temp folder named by a GUID. xUnit creates a new test-class instance for each
    ''' Fact, so each test gets its own folder.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "storeplans-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The data admin window that AppUI holds after ShowDataAdmin; the tests press its menus and
    ''' read its result controls by member name.
    ''' </summary>
    Private ReadOnly Main As frmDataAdmin

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, because closing a form removes it from
        ' Application.OpenForms while the loop walks it.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
    End Sub

    Private Shared Sub PressButton(ByVal window As Form, ByVal text As String)
        ' Ampersands are dropped before comparing, since they mark mnemonic keys in button text,
        ' so "&OK" matches "OK". First throws if no button matches.
        AllControls(window).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    <Fact>
    Public Sub TwoProgramsSaves_KeepEachOthersItemsUnderUniqueIDs()
        EnginePlansTests.WithStore(
            Sub()
                ' Two DataStoreScheduling instances on the same store stand for two programs. Each
                ' save adds its own query without overwriting the other's, so a fresh DataStore
                ' reads back qa with ID 1 and qb with ID 2.
                Dim a As New DataStoreScheduling, b As New DataStoreScheduling
                Assert.True(a.Load() AndAlso b.Load())
                ' Of the two loads, the first is the active one, with an activated count of 1.
                Assert.True(a.IsActive)
                Assert.Equal(1, a.ActivatedCount)
                a.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, "a.csv") With {.QueryName = "qa", .CommandText = "SELECT 1"})
                Assert.True(a.SaveDataCommandQueries())
                b.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, "b.csv") With {.QueryName = "qb", .CommandText = "SELECT 2"})
                Assert.True(b.SaveDataCommandQueries())
                Dim fresh As New DataStore
                Assert.True(fresh.Load())
                Assert.Equal({"qa:1", "qb:2"}, fresh.DataCommandQueries.Cast(Of DataCommandQuery).Select(Function(q) q.QueryName & ":" & q.ID).ToArray())

                ' A deleted query takes its snapshots along; the next new query has an ID of its own.
                Dim snapshot As New DataCommandSnapshot With {.DataCommandQueryID = 2, .CommandText = "SELECT 2", .ResultXML = "<r/>"}
                ' The snapshot is tied to query ID 2. After qb is deleted, SelectSnapshots(2)
                ' finds nothing and returns False.
                Assert.True(snapshot.SaveSnapshot())
                Assert.True(b.DeleteDataCommandQuery("qb"))
                Assert.False(New DataCommandSnapshot().SelectSnapshots(2))
                ' The new query qc reads back with ID 2, and the fresh store's activated count is
                ' then 2.
                a.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, "c.csv") With {.QueryName = "qc", .CommandText = "SELECT 3"})
                Assert.True(a.SaveDataCommandQueries())
                Assert.True(fresh.Load())
                Assert.Equal({"qa:1", "qc:2"}, fresh.DataCommandQueries.Cast(Of DataCommandQuery).Select(Function(q) q.QueryName & ":" & q.ID).ToArray())
                Assert.Equal(2, fresh.ActivatedCount)
            End Sub)
    End Sub

    <Fact>
    Public Sub StoredPlan_RunAfterARestartWritesItsOutputAndFillsTheResultsPages()
        Dim csv As String = Path.Combine(m_Folder, "orders.csv")
        ' Three rows: "big" (qty > 3) selects Widget and Gadget, and "small" (qty < 3) selects
        ' only Gizmo,1.
        File.WriteAllText(csv, "item,qty" & vbLf & "Widget,4" & vbLf & "Gadget,7" & vbLf & "Gizmo,1" & vbLf)
        Dim outFile As String = Path.Combine(m_Folder, "plan_out.csv")
        EnginePlansTests.WithStore(
            Sub()
                Dim store As New DataStoreScheduling
                Assert.True(store.Load())
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "big", .CommandText = "SELECT item FROM orders WHERE qty > 3"})
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "small", .CommandText = "SELECT item, qty FROM orders WHERE qty < 3"})
                Assert.True(store.SaveDataCommandQueries())
                ' The output writes the result named "small" to outFile. With ResultCSVWithHeader
                ' set, the file becomes "item,qty" followed by "Gizmo,1".
                Dim output As New DataOutput With {.OutputName = "out csv", .SaveResultCSV = True, .SaveResultCSVTableName = "small", .SaveResultCSVLocation = outFile}
                store.DataOutputs.Add(output)
                Dim plan As New DataExecutionPlan With {.PlanName = "restarted plan", .ResultCSVWithHeader = True,
                    .DataSchedule = New DataScheduleBase With {.Enabled = True, .StartTime = Date.Today.AddDays(1)}}
                For Each query As DataCommandQuery In store.DataCommandQueries
                    ' Each plan item takes its query's GUID, and the count before each add gives
                    ' execution orders 1 and 2.
                    plan.PlanItems.Add(New DataExecutionPlanItem(query.GUID) With {.ExecutionOrder = plan.PlanItems.Count + 1})
                Next
                store.DataExecutionPlans.Add(plan)
                ' Outputs and plans are saved first. The output item is then linked to the plan
                ' and saved through the plan itself.
                Assert.True(store.SaveDataOutputs() AndAlso store.SaveDataExecutionPlans())
                plan.DataOutputItems = New DataOutputItems(plan)
                plan.DataOutputItems.Add(New DataOutputItem(output.GUID))
                plan.SaveDataOutputs()

                ' A second instance loaded from the store stands for a restart. It sees the
                ' enabled schedule starting tomorrow as one active schedule and runs its reloaded
                ' plan.
                Dim restarted As New DataStoreScheduling
                Assert.True(restarted.Load())
                Assert.Equal(1, restarted.GetActiveSchedulesCount())
                Main.RunDataExecutionPlan(restarted.DataExecutionPlans.Single())
                Assert.Equal({"item,qty", "Gizmo,1"}, File.ReadAllLines(outFile))
                ' The results page shows the "big" result (two rows, Gadget among them), while the
                ' file holds "small".
                Assert.Equal("2 Rows", Member(Of ToolStripItem)(Main, "ResultsRowCountLabel").Text)
                Assert.Contains("Gadget", Member(Of Control)(Main, "CsvDataResultsWrapper").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DataStoresItem_OpensTheDataStorePageWhoseBrowseChoosesAMariaDBStore()
        ' The global store type, connection and name are captured so the Finally can put them back
        ' after the browse changes them.
        Dim before = New With {.Type = gDefaultDataStoreType, .Connection = gDefaultDatasourceConnStr, .Name = AppData.DataAssetStore.Name}
        Dim maria As String = "Server=127.0.0.1;Database=mirovan;Uid=mirovan;Pwd=mirovan"
        Dim page As String = Nothing
        ' Answer registers a window handler before the click that opens the window. The settings
        ' handler records the selected tab, arms the wizard handler, presses Browse and then
        ' Cancel.
        Answer(Function(f) f.Text = "Settings & Options",
            Sub(host)
                Dim tabs As TabControl = AllControls(host).OfType(Of TabControl)().Single()
                page = tabs.SelectedTab.Text
                Answer(Function(f) TypeOf f Is DataProfileWizardDialog,
                    Sub(wizard)
                        ' The enum's integer value is used as the list index, so the combo's item
                        ' order must match the DataSourceTypes order.
                        AllControls(wizard).OfType(Of ComboBox)().Single().SelectedIndex = CInt(MIROVAN.DataConnect.Core.DataSourceTypes.MySQL)
                        AllControls(wizard).OfType(Of TextBox)().First().Text = maria
                        AnswerMessageBox("Yes")
                        PressButton(wizard, "OK")
                    End Sub)
                Member(Of Button)(tabs.SelectedTab.Controls(0), "BrowseButton").PerformClick()
                PressButton(host, "Cancel")
            End Sub)
        Try
            Member(Of ToolStripItem)(Main, "ToolsDataStoresMenu").PerformClick()
            Assert.Equal("DataStore", page)
            Dim store As New DataStore
            ' Even though the settings window was cancelled, a newly initialized store reads back
            ' the type and connection string chosen in the wizard, and takes its server name from
            ' that connection string.
            store.Initialize()
            Assert.Equal(MIROVAN.DataConnect.Core.DataSourceTypes.MySQL, store.DataSourceType)
            Assert.Equal(maria, store.ConnectionString)
            Assert.Equal("127.0.0.1", store.DataServerName)
        Finally
            gDefaultDataStoreType = before.Type
            gCon.SetADODatasourceItem(before.Name, before.Connection)
            AppData.DataAssetStore.Name = before.Name
        End Try
    End Sub

    <Fact>
    Public Sub EditOnADataSource_OpensItsWindowAndKeepsItsServer_AndSystemStatusShowsTheStoreActive()
        ' Shown in the admin window's data source grid so that FileEditMenu edits this source.
        Dim source As New MIROVAN.DataAssetEngine.DataSourceConnection(DataSourceTypes.MySQL, "Server=127.0.0.1;Database=mirovan;Uid=mirovan;Pwd=mirovan") With {.DataSourceName = "mariadb store"}
        Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = source
        Dim server As String = Nothing
        Answer(Function(f) TypeOf f Is frmDataSource,
            Sub(window)
                server = Member(Of TextBox)(window, "txtServerName").Text
                Member(Of Button)(window, "cmdOK").PerformClick()
            End Sub)
        Try
            ' The frmDataSource handler reads the server box and presses OK. The stored copy found
            ' by GUID must keep the same server.
            Member(Of ToolStripItem)(Main, "FileEditMenu").PerformClick()
            Assert.Equal("127.0.0.1", server)
            Assert.Equal("127.0.0.1", source.DataServerName)
            Assert.Equal("mariadb store", source.GetDataName())
            Dim stored As New DataStore
            Assert.True(stored.Load())
            Assert.Equal("127.0.0.1", stored.DataSources.Cast(Of MIROVAN.DataAssetEngine.DataSourceConnection).Single(Function(s) s.GUID = source.GUID).DataServerName)
        Finally
            ' The test source is removed by name from the program's store, whatever the asserts
            ' did.
            AppData.DataAssetStore.DeleteDataSource("mariadb store")
        End Try
        AppUI.ShowSystemStatus()
        ' System status is read after the store has been used, so it shows Active and an activated
        ' count of at least one.
        Assert.Equal("Active", Member(Of TextBox)(AppUI.SystemStatus, "txtStatus").Text)
        Assert.True(CInt(Member(Of TextBox)(AppUI.SystemStatus, "txtActivatedCount").Text) >= 1)
    End Sub

    <Fact>
    Public Sub PropertiesPage_AFailedOpenKeepsNoFileToApplyTo()
        Dim bad As String = Path.Combine(m_Folder, "bad-copy.xml")
        ' Not XML, so opening it on the properties page must fail.
        File.WriteAllText(bad, "no xml")
        Dim page As New frmPropertiesPage With {.SelectedObject = New DataOutput With {.OutputName = "store output"}}
        page.Show(Main)
        Dim message As String = Nothing
        ' Nested handlers: the file dialog's handler first arms one for the error box, then types
        ' the path into the visible editable combo and presses Open.
        Answer(Function(f) f.GetType().FullName.Contains("CommonDialog"),
            Sub(dialog)
                Answer(Function(f) f.GetType().Name.Contains("MessageBox"),
                    Sub(box)
                        message = box.Text
                        PressButton(box, "OK")
                    End Sub)
                AllControls(dialog).OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = bad
                PressButton(dialog, "Open")
            End Sub)
        Member(Of Button)(page, "btnOpen").PerformClick()
        Assert.NotNull(message)
        Member(Of Button)(page, "btnOK").PerformClick()
        ' OK after the failed open leaves the bad file exactly as it was, so the page kept no file
        ' to write to.
        Assert.Equal("no xml", File.ReadAllText(bad))
    End Sub

    <Fact>
    Public Sub ExprEvalJSon_ConvertsXmlAndJsonBothWays()
        Dim json As String = MIROVAN.ExprEvalEngine.DataConvertor.JSon.XmlToJSON("<?xml version=""1.0""?><r><a>1</a><a>2</a></r>")
        Assert.Equal("{""r"":{""a"":[""1"",""2""]}}", json)
        Dim doc As New Xml.XmlDocument
        doc.LoadXml("<r><a>1</a></r>")
        Assert.Equal("{""r"":{""a"":""1""}}", MIROVAN.ExprEvalEngine.DataConvertor.JSon.XmlToJSON(doc))
        ' Converting back wraps the result in a root element; a JSON number comes back as element
        ' text.
        Assert.Equal("<root><r><a>1</a><a>2</a></r></root>", MIROVAN.ExprEvalEngine.DataConvertor.JSon.JsonToXmlString(json))
        Assert.Equal("1", MIROVAN.ExprEvalEngine.DataConvertor.JSon.JSonToXML("{""a"":1}").SelectSingleNode("/root/a").InnerText)
        ' Indent breaks lines with Environment.NewLine and indents nested members by two spaces.
        Assert.Contains(Environment.NewLine & "  ""a"": 1", MIROVAN.ExprEvalEngine.DataConvertor.JSon.Indent("{""a"":1}"))
    End Sub

End Class
