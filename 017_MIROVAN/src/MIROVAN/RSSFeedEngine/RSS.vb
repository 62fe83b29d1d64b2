Option Compare Text

Namespace MIROVAN.RSSFeedEngine

''' <summary>
''' The RSS document of a feed, as FeedRSS keeps it (FRSS) and hands it on through its RSS
''' property.
''' </summary>
<Serializable()> _
Public Class RSS
    Inherits FeedBase

    ''' <summary>The channel's (an Atom feed's) title, link and description.</summary>
    Public Property Title As String
    Public Property Link As String
    Public Property Description As String

    ''' <summary>The channel's items (an Atom feed's entries).</summary>
    Public Property Items As New RSSItems

    ''' <summary>
    ''' Reads an RSS 2.0 document (rss/channel with its items) or an Atom feed (feed with its
    ''' entries). False when the document is neither.
    ''' </summary>
    Public Function LoadXML(ByVal doc As System.Xml.XmlDocument) As Boolean
        Dim root As System.Xml.XmlElement = doc.DocumentElement
        If root Is Nothing Then Return False
        If root.LocalName = "feed" Then
            Dim ns As New System.Xml.XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("a", root.NamespaceURI)
            Me.Title = NodeText(root.SelectSingleNode("a:title", ns))
            Me.Description = NodeText(root.SelectSingleNode("a:subtitle", ns))
            Me.Link = AtomLink(root, ns)
            For Each entry As System.Xml.XmlNode In root.SelectNodes("a:entry", ns)
                Dim item As New RSSItem
                item.Initialize()
                item.Subject = NodeText(entry.SelectSingleNode("a:title", ns))
                item.Link = AtomLink(entry, ns)
                item.Content = If(NodeText(entry.SelectSingleNode("a:content", ns)), NodeText(entry.SelectSingleNode("a:summary", ns)))
                item.PubDate = If(NodeText(entry.SelectSingleNode("a:updated", ns)), NodeText(entry.SelectSingleNode("a:published", ns)))
                item.Author = NodeText(entry.SelectSingleNode("a:author/a:name", ns))
                Me.Items.Add(item)
            Next
            Return True
        End If
        Dim channel As System.Xml.XmlNode = root.SelectSingleNode("channel")
        If root.LocalName <> "rss" OrElse channel Is Nothing Then Return False
        Me.Title = NodeText(channel.SelectSingleNode("title"))
        Me.Link = NodeText(channel.SelectSingleNode("link"))
        Me.Description = NodeText(channel.SelectSingleNode("description"))
        For Each node As System.Xml.XmlNode In channel.SelectNodes("item")
            Dim item As New RSSItem
            item.Initialize()
            If item.LoadXML(node) Then
                If item.PubDate Is Nothing Then item.PubDate = NodeText(node.SelectSingleNode("pubDate"))
                Me.Items.Add(item)
            End If
        Next
        Return True
    End Function

    Private Shared Function NodeText(ByVal node As System.Xml.XmlNode) As String
        If node Is Nothing Then Return Nothing
        Return node.InnerText
    End Function

    Private Shared Function AtomLink(ByVal node As System.Xml.XmlNode, ByVal ns As System.Xml.XmlNamespaceManager) As String
        Return NodeText(node.SelectSingleNode("a:link[not(@rel) or @rel='alternate']/@href", ns))
    End Function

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
