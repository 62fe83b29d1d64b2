Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

Public Class IndigoDRDTests
    Inherits LicensedTest

    ''' <summary>
    ''' The program's start: My.Application makes the tray form its main form (the splash screen
    ''' beside it), the form stays hidden when shown, and its tray menu opens the report designer
    ''' and the report manager.
    ''' </summary>
    <Fact>
    Public Sub MainForm_StartsFromMyApplicationAndItsMenuOpensTheDesignerAndTheManager()
        Dim program As Assembly = GetType(Global.MIROVAN.IndigoDRD.frmMain).Assembly
        Dim appType As Type = program.GetType("MIROVAN.My.MyApplication", True)
        Dim app As Object = Activator.CreateInstance(appType, True)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        appType.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        appType.GetMethod("OnCreateSplashScreen", flags).Invoke(app, Nothing)
        Dim main = TryCast(appType.GetProperty("MainForm", flags).GetValue(app), Global.MIROVAN.IndigoDRD.frmMain)
        Dim splash = TryCast(appType.GetProperty("SplashScreen", flags).GetValue(app), Form)
        Assert.NotNull(main)
        Assert.Equal("Startup.frmSplashScreen", splash.GetType().FullName)
        Try
            main.Show()
            Assert.False(main.Visible)

            main.ReportDesignerPopupMenuItem.PerformClick()
            Assert.True(AppUI.ReportDesigner IsNot Nothing AndAlso AppUI.ReportDesigner.Visible)

            main.ReportManagerPopupMenuItem.PerformClick()
            Assert.True(AppUI.ReportManagementTools IsNot Nothing AndAlso AppUI.ReportManagementTools.Visible)
        Finally
            If AppUI.ReportManagementTools IsNot Nothing Then AppUI.ReportManagementTools.Close()
            If AppUI.ReportDesigner IsNot Nothing Then AppUI.ReportDesigner.Close()
            main.Dispose()
            splash.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The build log details form's Down and Up buttons move the current log entry one row lower
    ''' and back up in the log form's data set, with its values, and the current position follows it.
    ''' </summary>
    <Fact>
    Public Sub BuildLogDetails_DownAndUpMoveTheCurrentEntry()
        Using log As New ReportBuildLogForm(), details As New ReportBuildLogDetailsForm()
            For Each n As String In New String() {"a", "b", "c"}
                log.ReportDataSet.Tables(0).Rows.Add(New Object() {Guid.NewGuid.ToString(), n, "", ""})
            Next
            details.LogForm = log
            log.BindingSourceReportInfo.Position = 0
            details.Show()
            details.cmdDown.PerformClick()
            Dim names As New List(Of String)
            For Each row As System.Data.DataRow In log.ReportDataSet.Tables(0).Rows
                names.Add(CStr(row("Name")))
            Next
            Assert.Equal(New String() {"b", "a", "c"}, names.ToArray())
            Assert.Equal("a", CStr(CType(log.BindingSourceReportInfo.Current, System.Data.DataRowView)("Name")))
            details.cmdUp.PerformClick()
            Assert.Equal("a", CStr(log.ReportDataSet.Tables(0).Rows(0)("Name")))
            Assert.Equal(0, log.BindingSourceReportInfo.Position)
        End Using
    End Sub

End Class
