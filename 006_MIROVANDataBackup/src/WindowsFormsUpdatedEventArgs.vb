''' <summary>
''' What DataSourceBackupForm's ExecuteUpdated event hands its handlers.
''' </summary>
Public Class WindowsFormsUpdatedEventArgs
    Inherits EventArgs
End Class
