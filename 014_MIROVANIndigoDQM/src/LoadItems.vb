''' <summary>
''' Loads the items the program keeps in files (the feed store of the RSS feeds window).
''' </summary>
Public Class LoadItems

    ''' <summary>
    ''' Reads the feed store's file again into the store.
    ''' </summary>
    Public Function LoadFeedStore(ByVal store As RSSFeedEngine.FeedStore) As Boolean
        Return store.Load()
    End Function

End Class

''' <summary>
''' A file chosen through an open file dialog, starting in the settings' last folder.
''' </summary>
Public Class FileBrowser

    Public Property CommonDialogOpen As OpenFileDialog
    Public Property Settings As Configuration.Settings
    Public Property Filter As String
    Public Property DefaultExt As String
    Public Property InitializeDirectory As Boolean

    ''' <summary>
    ''' The file the user chooses, or Nothing when the dialog is cancelled.
    ''' </summary>
    Public ReadOnly Property Browse As String
        Get
            Dim dialog As OpenFileDialog = If(Me.CommonDialogOpen, New OpenFileDialog)
            dialog.Filter = Me.Filter
            dialog.DefaultExt = Me.DefaultExt
            If Me.Settings IsNot Nothing AndAlso Not Me.InitializeDirectory Then dialog.InitialDirectory = Me.Settings.General.LastFolder
            If dialog.ShowDialog() <> DialogResult.OK Then Return Nothing
            Return dialog.FileName
        End Get
    End Property

End Class
