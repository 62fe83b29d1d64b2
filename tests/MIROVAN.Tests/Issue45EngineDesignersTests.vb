Imports System.IO
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core

''' <summary>
''' The data asset engine and the 004 designer windows (issue 45): a stored plan keeps its schedule,
''' each query's snapshots are its own, XML with a declaration becomes one JSON value, and the
''' designer windows work. Test data is written by the tests into a temporary folder; the store
''' tests use a database of their own on the PostgreSQL server on loopback.
''' </summary>
Public Class Issue45EngineDesignersTests
    Inherits LicensedTest

    Private Const PostgreConnection As String = "Host=127.0.0.1;Port=5432;Username=mirovan;Password=mirovan;Database=mirovan"

    Private ReadOnly m_Folder As String

    Public Sub New()
        m_Folder = Path.Combine(Path.GetTempPath(), "i45-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_Folder)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(m_Folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Runs the test body on a store database of its own, made and dropped here.
    ''' </summary>
    Private Shared Sub WithStore(ByVal body As Action)
        Dim name As String = "i45_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dal As New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
        dal.ExecuteNonQuery("CREATE DATABASE " & name)
        dal.Close()
        Try
            DataStore.Open(DataSourceTypes.Postgre, PostgreConnection.Replace("Database=mirovan", "Database=" & name) & ";Pooling=false")
            body()
        Finally
            DataStore.Open(DataSourceTypes.None, Nothing)
            dal = New DataAccessLayer(DataSourceTypes.Postgre, PostgreConnection)
            dal.ExecuteNonQuery("DROP DATABASE " & name)
            dal.Close()
        End Try
    End Sub

#Region "Engine"

    <Fact>
    Public Sub StoredPlan_KeepsItsScheduleAndSnapshotsEachQueryUnderItsOwnID()
        Dim csv As String = WriteFile("orders.csv", "item,qty" & vbLf & "Widget,4" & vbLf & "Gadget,7" & vbLf & "Gizmo,1" & vbLf)
        WithStore(
            Sub()
                Dim store As New DataStoreScheduling
                Assert.True(store.Load())
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "big", .CommandText = "SELECT item FROM orders WHERE qty > 3"})
                store.DataCommandQueries.Add(New DataCommandQuery(DataSourceTypes.CSV, csv) With {.QueryName = "small", .CommandText = "SELECT item FROM orders WHERE qty < 3"})
                Assert.True(store.SaveDataCommandQueries())
                Dim start As Date = Date.Today.AddDays(-1)
                Dim plan As New DataExecutionPlan() With {.PlanName = "splan", .EnableSnapShot = True,
                    .DataSchedule = New DataScheduleBase() With {.Enabled = True, .StartTime = start, .Interval = DataScheduleBase.ScheduleIntervals.Schedule_Period,
                                                                 .Period = DataScheduleBase.SchedulePeriods.Schedule_Minutes, .EveryPeriod = 15}}
                plan.PlanItems.Add(New DataExecutionPlanItem(store.DataCommandQueries(0).GUID) With {.ExecutionOrder = 1})
                plan.PlanItems.Add(New DataExecutionPlanItem(store.DataCommandQueries(1).GUID) With {.ExecutionOrder = 2})
                store.DataExecutionPlans.Add(plan)
                Assert.True(store.SaveDataExecutionPlans())

                Dim loaded As New DataStoreScheduling
                Assert.True(loaded.Load())
                Dim schedule As DataScheduleBase = loaded.DataExecutionPlans.Single().DataSchedule
                Assert.True(schedule.Enabled)
                Assert.Equal(start, schedule.StartTime)
                Assert.Equal(15D, schedule.EveryPeriod)
                Assert.Same(loaded.DataExecutionPlans.Single(), schedule.DataExecutionPlan)
                Assert.True(loaded.CheckSchedule())

                Dim ids As Integer() = loaded.DataCommandQueries.Cast(Of DataCommandQuery).Select(Function(q) q.ID).ToArray()
                Assert.Equal({1, 2}, ids)
                Assert.True(loaded.DataExecutionPlans.Single().Execute(), loaded.DataExecutionPlans.Single().ExecuteError)
                Dim snapshots As New DataCommandSnapshot
                Assert.True(snapshots.SelectSnapshots(1))
                Assert.Contains("Gadget", snapshots.ResultXML)
                Assert.DoesNotContain("Gizmo", snapshots.ResultXML)
                Assert.True(snapshots.SelectSnapshots(2))
                Assert.Contains("Gizmo", snapshots.ResultXML)
                Assert.False(snapshots.SelectSnapshots(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub XmlToJSON_GivesOneValueWithOrWithoutADeclaration()
        Dim body As String = "<orders><order><item>Widget</item></order><order><item>Gadget</item></order></orders>"
        Dim withDeclaration As String = DataConvertor.JSon.XmlToJSON("<?xml version=""1.0"" encoding=""utf-8""?>" & body)
        Dim parsed As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(withDeclaration)
        Assert.Equal({"Widget", "Gadget"}, parsed("order").Select(Function(o) CStr(o("item"))).ToArray())
        Assert.Equal(withDeclaration, DataConvertor.JSon.XmlToJSON(body))
    End Sub

#End Region

End Class
