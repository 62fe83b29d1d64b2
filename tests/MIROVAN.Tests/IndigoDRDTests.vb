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

End Class
