Namespace Configuration

    ''' <summary>
    ''' Where the settings are kept (SettingsStore.Store).
    ''' </summary>
    Public Enum Stores As Integer
        LocalStore = 0
    End Enum

End Namespace
