''' <summary>
''' What HTMLDataReportViewer's ShowWaitChange event hands its handlers.
''' </summary>
Public Class ShowWaitChangeEventArgs
    Inherits EventArgs
End Class
