Imports MIROVAN.DataAssetEngine

Public Class DataAssetEngineTests
    Inherits LicensedTest

    <Fact>
    Public Sub ExecutionPlan_LoadsTheOutputsSavedUnderItsGuid()
        Dim key As String = Guid.NewGuid().ToString()
        Dim saved As New DataExecutionPlan() With {.GUID = key}
        ' The plan is saved once before the item is added and once after, and only the one item
        ' loads back.
        saved.SaveDataOutputs()
        saved.DataOutputItems.Add(New DataOutputItem("report-output") With {.ExecutionOrder = 2, .Enabled = False})
        saved.SaveDataOutputs()

        Dim loaded As New DataExecutionPlan() With {.GUID = key}

        Assert.True(loaded.LoadPlan())
        ' Outputs are stored under the plan's GUID, so a fresh plan with the same GUID loads them.
        ' ExecutionOrder and Enabled come back as saved, and the disabled item counts zero.
        Assert.Equal("report-output", loaded.DataOutputItems.Single().DataOutputGUID)
        Assert.Equal(2, loaded.DataOutputItems.Single().ExecutionOrder)
        Assert.Equal(0, loaded.DataOutputItems.GetEnabledCount())
        ' LoadPlan returns False for a GUID with nothing saved.
        Assert.False(New DataExecutionPlan() With {.GUID = Guid.NewGuid().ToString()}.LoadPlan())
    End Sub

    <Fact>
    Public Sub ExecutionPlans_CloseConnectionsReportsThatEveryPlanClosed()
        Dim plans As New DataExecutionPlans()
        plans.Add(New DataExecutionPlan())
        plans.Add(New DataExecutionPlan())

        ' Plans that never opened a connection still report that they closed.
        Assert.True(plans.CloseConnections())
    End Sub

    <Fact>
    Public Sub DataScript_KeepsItsPasswordWhenEncryptedIsTicked()
        Dim script As New DataScriptBase() With {.UserName = "runner", .Password = "s3cret"}
        ' Turning Encrypted on leaves the readable Password unchanged. With Encrypted off,
        ' Password reads back PasswordString.
        script.Encrypted = True

        Assert.Equal("s3cret", script.Password)

        script.PasswordString = "stored"
        script.Encrypted = False
        Assert.Equal("stored", script.Password)
    End Sub

End Class
