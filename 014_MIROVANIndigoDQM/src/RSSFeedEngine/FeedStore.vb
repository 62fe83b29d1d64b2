Namespace Global.MIROVAN.RSSFeedEngine

    ''' <summary>
    ''' The store of the feed window (frmFeedMain.FeedStore): the top folder that holds the feeds
    ''' and folders the window lists, kept as one XML file in its folder (PathName).
    ''' </summary>
    <Serializable()>
    Public Class FeedStore
        Inherits FeedFolder

        Public Sub New()
            Me.FeedItems = New FeedItems
        End Sub

        ''' <summary>
        ''' The folder the store file is kept in.
        ''' </summary>
        Public Property PathName As String

        ''' <summary>
        ''' The store file's name (the settings' RSSFeedStoreFile).
        ''' </summary>
        Public Property FileName As String = "RSSFeeds.xml"

        ''' <summary>
        ''' The store file's path.
        ''' </summary>
        Public Function GetPathName() As String
            Return System.IO.Path.Combine(Me.PathName, Me.FileName)
        End Function

        ''' <summary>
        ''' Reads the feeds of the store file; an empty store when there is no file yet.
        ''' </summary>
        Public Function Load() As Boolean
            Me.FeedItems.Clear()
            If Not System.IO.File.Exists(Me.GetPathName()) Then Return False
            Dim doc As New System.Xml.XmlDocument
            doc.Load(Me.GetPathName())
            For Each node As System.Xml.XmlElement In doc.SelectNodes("/FeedStore/Feed")
                Dim feed As New FeedRSS
                feed.GUID = node.GetAttribute("GUID")
                feed.Name = node.GetAttribute("Name")
                feed.Description = node.GetAttribute("Description")
                feed.URL = node.GetAttribute("URL")
                feed.User = node.GetAttribute("User")
                feed.Password = node.GetAttribute("Password")
                feed.Website = node.GetAttribute("Website")
                feed.Parent = Me
                Me.FeedItems.Add(feed)
            Next
            Return True
        End Function

        ''' <summary>
        ''' Writes the store's feeds to the store file.
        ''' </summary>
        Public Sub Save()
            System.IO.Directory.CreateDirectory(Me.PathName)
            Using writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(Me.GetPathName(), New System.Xml.XmlWriterSettings With {.Indent = True})
                writer.WriteStartElement("FeedStore")
                For Each feed As FeedRSS In Me.FeedItems.OfType(Of FeedRSS)()
                    writer.WriteStartElement("Feed")
                    writer.WriteAttributeString("GUID", feed.GUID)
                    writer.WriteAttributeString("Name", If(feed.Name, ""))
                    writer.WriteAttributeString("Description", If(feed.Description, ""))
                    writer.WriteAttributeString("URL", feed.URL)
                    writer.WriteAttributeString("User", feed.User)
                    writer.WriteAttributeString("Password", feed.Password)
                    writer.WriteAttributeString("Website", feed.Website)
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
            End Using
        End Sub

    End Class

End Namespace
