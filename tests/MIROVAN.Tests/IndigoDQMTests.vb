Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

Public Class IndigoDQMTests
    Inherits LicensedTest

    <Fact>
    Public Sub AppEvents_LogUpdateAppendsToTheEventLogAndTellsTheListeners()
        Dim heard As New List(Of String)
        Dim listener As AppEvents.LogUpdatedEventHandler = Sub(msg) heard.Add(msg)
        AddHandler AppEvents.LogUpdated, listener
        Try
            AppEvents.OnEvent("Schedule 7 executed")

            Assert.Equal({"Schedule 7 executed"}, heard)
            Assert.EndsWith("Schedule 7 executed" & Environment.NewLine, AppEvents.EventLog.ToString())
        Finally
            RemoveHandler AppEvents.LogUpdated, listener
        End Try
    End Sub

    ''' <summary>
    ''' The main window's File > System Status opens the status window through AppUI.
    ''' </summary>
    <Fact>
    Public Sub TheMainWindowsSystemStatusMenuOpensTheStatusWindow()
        AppUI.ShowDataAdmin()
        Dim main As Form = AppUI.ReportingDataView
        Try
            Dim fileMenu = DirectCast(main.MainMenuStrip.Items("FileMenu"), ToolStripMenuItem)
            fileMenu.DropDownItems("FileSystemStatusMenu").PerformClick()

            Assert.NotNull(AppUI.SystemStatus)
            Assert.True(AppUI.SystemStatus.Visible)
        Finally
            If AppUI.SystemStatus IsNot Nothing Then AppUI.SystemStatus.Close()
            main.Close()
        End Try
    End Sub

End Class
