Namespace DataConnect
Partial Public Class ISetup
    ''' <summary> A value that indicates whether the UI help options are enabled. </summary>
    Public Shared Property UIHelpOption As UIHelpOptions

    Public Enum UIHelpOptions
        Disabled = 0
        Enabled = 1
    End Enum


End Class
End Namespace
