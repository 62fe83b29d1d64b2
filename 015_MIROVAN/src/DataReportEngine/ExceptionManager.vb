Namespace DataReportEngine

    ''' <summary>
    ''' Takes an exception that a report engine method catches and does not rethrow: writes it to
    ''' the trace listeners as an error, with the method it was thrown in.
    ''' </summary>
    Public NotInheritable Class ExceptionManager

        Private Sub New()
        End Sub

        Public Shared Sub Manage(ByVal exception As System.Exception)
            If exception Is Nothing Then Return
            Dim source As String = If(exception.TargetSite Is Nothing, String.Empty, exception.TargetSite.DeclaringType.Name & "." & exception.TargetSite.Name & ": ")
            Trace.TraceError(source & exception.ToString())
        End Sub

    End Class

End Namespace
