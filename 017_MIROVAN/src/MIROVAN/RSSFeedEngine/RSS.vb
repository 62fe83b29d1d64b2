Option Compare Text

Namespace MIROVAN.RSSFeedEngine

''' <summary>
''' The RSS document of a feed, as FeedRSS keeps it (FRSS) and hands it on through its RSS
''' property.
''' </summary>
<Serializable()> _
Public Class RSS
    Inherits FeedBase
End Class

''' <summary>
''' The file attached to an RSS item (its enclosure element): address, MIME type and length in
''' bytes, held as the text the feed gives.
''' </summary>
<Serializable()> _
Public Class RSSEnclosure
    Inherits FeedBase

    Public Property URL As String
    Public Property Type As String
    Public Property Length As String

    ''' <summary>
    ''' Tidies the values read from the feed's attributes: surrounding white space is dropped.
    ''' </summary>
    Public Sub Initialize()
        Me.URL = If(Me.URL, String.Empty).Trim()
        Me.Type = If(Me.Type, String.Empty).Trim()
        Me.Length = If(Me.Length, String.Empty).Trim()
    End Sub

End Class

''' <summary>
''' A change of a feed collection: the item added or removed.
''' </summary>
Public Class CollectionChangedEventArgs
    Inherits EventArgs

    Public Sub New(ByVal item As FeedItem)
        Me.FeedItem = item
    End Sub

    Public ReadOnly Property FeedItem As FeedItem

End Class

''' <summary>
''' A collection of the engine that reports its changes (the sender of a change handler).
''' </summary>
Public Interface IEngineCollectionBase
End Interface

End Namespace
