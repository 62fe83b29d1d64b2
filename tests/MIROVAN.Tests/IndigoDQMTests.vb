Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

Public Class IndigoDQMTests
    Inherits LicensedTest

    ''' <summary>
    ''' OnEvent must hand the message to each LogUpdated listener and append it, with a newline, to
    ''' EventLog.
    ''' </summary>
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
            ' Removing the handler keeps the shared event from calling this test's list later.
            RemoveHandler AppEvents.LogUpdated, listener
        End Try
    End Sub

End Class
