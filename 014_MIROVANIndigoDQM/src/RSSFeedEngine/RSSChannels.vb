Namespace Global.MIROVAN.RSSFeedEngine

    ''' <summary>
    ''' A channel of an RSS feed, as the feed window shows an item of it (frmFeedMain.ShowRSSItem).
    ''' </summary>
    Public Class RSSChannel
    End Class

    ''' <summary>
    ''' The channels of a feed that the feed window loads its items from (frmFeedMain.LoadItemRSS).
    ''' </summary>
    Public Class RSSChannels
        Inherits System.Collections.ObjectModel.Collection(Of RSSChannel)
    End Class

End Namespace
