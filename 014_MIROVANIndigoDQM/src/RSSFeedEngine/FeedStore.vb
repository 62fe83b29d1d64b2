Namespace Global.MIROVAN.RSSFeedEngine

    ''' <summary>
    ''' The store of the feed window (frmFeedMain.FeedStore): the top folder that holds the feeds
    ''' and folders the window lists.
    ''' </summary>
    <Serializable()>
    Public Class FeedStore
        Inherits FeedFolder
    End Class

End Namespace
