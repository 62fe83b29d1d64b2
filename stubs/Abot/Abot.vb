' Stand-in for Abot (a web crawler library), which can't be had here. A small crawler over
' HttpWebRequest and HtmlAgilityPack: from a root address it fetches pages breadth-first on the
' same host, up to the configured page count and depth, and raises PageCrawlCompleted for each.
Imports HtmlAgilityPack

Namespace Abot.Poco

    Public Class CrawlConfiguration
        Public Property MaxPagesToCrawl As Integer = 1000
        Public Property MaxCrawlDepth As Integer = 100
        Public Property HttpRequestTimeoutInSeconds As Integer = 15
        Public Property UserAgentString As String = "Mozilla/5.0 (compatible; crawler)"
    End Class

    Public Class CrawledPage
        Public Sub New(uri As Uri)
            Me.Uri = uri
        End Sub

        Public ReadOnly Property Uri As Uri
        Public Property ParentUri As Uri
        Public Property CrawlDepth As Integer
        ''' <summary>
        ''' Content is the page text as a plain string in this stub, unlike Abot, where it is a
        ''' PageContent object whose Text property holds the body.
        ''' </summary>
        Public Property Content As String
        Public Property HtmlDocument As HtmlDocument
        Public Property WebException As Exception
    End Class

    Public Class CrawlResult
        Public Property RootUri As Uri
        Public Property CrawledPages As New List(Of CrawledPage)
        Public Property ErrorException As Exception

        Public ReadOnly Property ErrorOccurred As Boolean
            Get
                Return ErrorException IsNot Nothing
            End Get
        End Property
    End Class

End Namespace

Namespace Abot.Crawler

    Public Class PageCrawlCompletedArgs
        Inherits EventArgs

        Public Sub New(page As Poco.CrawledPage)
            CrawledPage = page
        End Sub

        Public ReadOnly Property CrawledPage As Poco.CrawledPage
    End Class

    Public Class PoliteWebCrawler

        Public Event PageCrawlCompleted As EventHandler(Of PageCrawlCompletedArgs)

        Private ReadOnly _config As Poco.CrawlConfiguration

        Public Sub New()
            Me.New(New Poco.CrawlConfiguration())
        End Sub

        Public Sub New(config As Poco.CrawlConfiguration)
            _config = config
        End Sub

        Public Function Crawl(root As Uri) As Poco.CrawlResult
            Dim result As New Poco.CrawlResult With {.RootUri = root}
            Dim seen As New HashSet(Of String) From {root.AbsoluteUri}
            Dim queue As New Queue(Of Poco.CrawledPage)
            queue.Enqueue(New Poco.CrawledPage(root))
            Try
                While queue.Count > 0 AndAlso result.CrawledPages.Count < _config.MaxPagesToCrawl
                    Dim page As Poco.CrawledPage = queue.Dequeue()
                    Fetch(page)
                    result.CrawledPages.Add(page)
                    RaiseEvent PageCrawlCompleted(Me, New PageCrawlCompletedArgs(page))
                    If page.HtmlDocument Is Nothing OrElse page.CrawlDepth >= _config.MaxCrawlDepth Then Continue While
                    Dim links = page.HtmlDocument.DocumentNode.SelectNodes("//a[@href]")
                    If links Is Nothing Then Continue While
                    For Each a As HtmlNode In links
                        Dim target As Uri = Nothing
                        If Not Uri.TryCreate(page.Uri, a.GetAttributeValue("href", ""), target) Then Continue For
                        If target.Host <> root.Host OrElse Not seen.Add(target.AbsoluteUri) Then Continue For
                        queue.Enqueue(New Poco.CrawledPage(target) With {.ParentUri = page.Uri, .CrawlDepth = page.CrawlDepth + 1})
                    Next
                End While
            Catch ex As Exception
                result.ErrorException = ex
            End Try
            Return result
        End Function

        Private Sub Fetch(page As Poco.CrawledPage)
            Try
                Dim request As Net.HttpWebRequest = DirectCast(Net.WebRequest.Create(page.Uri), Net.HttpWebRequest)
                request.UserAgent = _config.UserAgentString
                request.Timeout = _config.HttpRequestTimeoutInSeconds * 1000
                Using response As Net.WebResponse = request.GetResponse()
                    Using reader As New IO.StreamReader(response.GetResponseStream())
                        page.Content = reader.ReadToEnd()
                    End Using
                End Using
                page.HtmlDocument = New HtmlDocument()
                page.HtmlDocument.LoadHtml(page.Content)
            Catch ex As Net.WebException
                page.WebException = ex
            End Try
        End Sub
    End Class

End Namespace
