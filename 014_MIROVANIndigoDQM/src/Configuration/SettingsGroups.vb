Namespace Configuration

    ''' <summary>
    ''' The general settings group (Settings.General).
    ''' </summary>
    <Serializable()> _
    Public Class GeneralSettings
        ''' <summary>
        ''' Whether the folder dialogs start in LastFolder.
        ''' </summary>
        Public Property UseLastFolder As Boolean = True
        ''' <summary>
        ''' The folder last chosen; the RSS feed store is kept there.
        ''' </summary>
        Public Property LastFolder As String = ""
    End Class

End Namespace
