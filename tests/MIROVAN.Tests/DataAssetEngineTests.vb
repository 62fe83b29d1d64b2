Imports MIROVAN.DataAssetEngine

Public Class DataAssetEngineTests
    Inherits LicensedTest

    <Fact>
    Public Sub ExecutionPlan_ReportsItsRunAndCountsItOnceFinished()
        Dim plan As New DataExecutionPlan() With {.PlanName = "Sales", .GUID = Guid.NewGuid().ToString()}
        Dim reported As New List(Of String)
        AddHandler plan.ExecuteProgress, Sub(sender, e) reported.Add(e.ExecuteStatus & "|" & e.Message & "|" & e.Progress)
        plan.SaveDataOutputs()

        plan.OnExecute("Opening")
        plan.OnExecute("Finished", "3 rows")

        Assert.Equal({"Opening Sales||0", "Finished|3 rows|100"}, reported)
        Assert.Equal(1, plan.ExecutedCount)
        Assert.Equal(Environment.UserName, plan.LastExecutedBy)
        Assert.Contains("3 rows", plan.StatusMessage)
    End Sub

    <Fact>
    Public Sub ExecutionPlan_LoadsTheOutputsSavedUnderItsGuid()
        Dim key As String = Guid.NewGuid().ToString()
        Dim saved As New DataExecutionPlan() With {.GUID = key}
        saved.SaveDataOutputs()
        saved.DataOutputItems.Add(New DataOutputItem("report-output") With {.ExecutionOrder = 2, .Enabled = False})
        saved.SaveDataOutputs()

        Dim loaded As New DataExecutionPlan() With {.GUID = key}

        Assert.True(loaded.LoadPlan())
        Assert.Equal("report-output", loaded.DataOutputItems.Single().DataOutputGUID)
        Assert.Equal(2, loaded.DataOutputItems.Single().ExecutionOrder)
        Assert.Equal(0, loaded.DataOutputItems.GetEnabledCount())
        Assert.False(New DataExecutionPlan() With {.GUID = Guid.NewGuid().ToString()}.LoadPlan())
    End Sub

End Class
