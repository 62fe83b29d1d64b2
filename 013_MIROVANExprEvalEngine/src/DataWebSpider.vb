' Pulls a page's title, links and plain text out of HTML. The HTML comes either from a local file
' or from an HTTP fetch. Load is the one path that fills the instance state: it gets the HTML
' once, then hands the same string to GetTitle, ExtractLinks and GetBody, and stores their
' results. Before Load runs, Title, Links and Body are Nothing. The shared helpers can also be
' called on their own with any HTML string.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports System.Web.HttpUtility
Imports System.Web.UI.HtmlControls

<ComponentModel.LicenseProviderAttribute(GetType(CyneLin_DLL_Licensing_Provider.LicenseProvider))>
Public Class DataWebSpider

    ''' <summary>
    ''' Only the parameterless Load reads this value; the other Load overload ignores it.
    ''' </summary>
    Dim _url As String
    Dim _title As String
    Dim _links As List(Of String)
    Dim _body As String

    Shared Sub New()
        LicenseManager.Validate(GetType(DataWebSpider))
    End Sub

    Public Sub New()
    End Sub

    Public Property URL As String
        Get
            Return Me._url
        End Get
        Set(value As String)
            Me._url = value
        End Set
    End Property

    Public ReadOnly Property Title As String
        Get
            Return Me._title
        End Get
    End Property

    Public ReadOnly Property Links As List(Of String)
        Get
            Return Me._links
        End Get
    End Property

    Public ReadOnly Property Body As String
        Get
            Return Me._body
        End Get
    End Property

    ''' <summary>
    ''' If URL was never set, url.StartsWith in the next overload is called on Nothing and throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub Load()
        Me.Load(Me.URL)
    End Sub

    Public Sub Load(url As String)
        If url.StartsWith("http") = False Then
            url = IO.File.ReadAllText(url)
        Else
            url = GetPageSource(url, Nothing)
        End If

        Me._title = DataWebSpider.GetTitle(url)
        Me._links = DataWebSpider.ExtractLinks(url)
        Me._body = DataWebSpider.GetBody(url)

    End Sub

    Public Shared Function GetTitle(html As String) As String
        'Get the Title attribute fro the Document
        Dim endTitlePos As Integer = html.IndexOf("</title>")

        ' The literal "<title>" is seven characters, so an end tag found before index 7 cannot
        ' have an opening tag in front of it.
        If endTitlePos = -1 OrElse endTitlePos < 7 Then
            Return vbNullString
        End If

        ' The title starts after the last '>' before the end tag. For "<title>A &amp; B</title>"
        ' that gives "A &amp; B", which HtmlDecode turns into "A & B".
        Dim startTitlePos As Integer = (html.LastIndexOf(">", endTitlePos) + 1)
        Dim result As String = html.Substring(startTitlePos, (endTitlePos - startTitlePos))
        result = HtmlDecode(result)
        result = ToAscii(result)
        Return result
    End Function

    Public Shared Function ExtractLinks(html As String, Optional exclude As String = "") As List(Of String)
        ' Groups 1, 2 and 3 hold double-quoted, single-quoted and unquoted href values; only one of
        ' them matches, so their joined text is the link.
        Dim matchesHref As MatchCollection = Regex.Matches(html, "href=""([^""]*)""|href=\'([^\']*)\'|href=([^\s>]*)\s")
        Dim result As New List(Of String)
        For Each match As Match In matchesHref
            Dim detected As String = match.Groups(1).Value & match.Groups(2).Value & match.Groups(3).Value
            If String.IsNullOrEmpty(detected) OrElse detected.StartsWith("javascript:") Then
                Continue For
            ElseIf exclude.Length > 0 AndAlso detected.StartsWith(exclude) Then
                Continue For
            End If

            Dim link As String = detected
            result.Add(link)
        Next match
        Return (result)
    End Function

    Public Shared Function GetBody(html As String) As String
        ' Tag strip
        Dim pattern As String = "\<.+?\>"
        Dim result As String = Regex.Replace(html, pattern, String.Empty)

        ' Replace Windows line breaks with Unix style ones
        result = result.Replace(vbCr, vbLf)

        ' Replace multiple line breaks with a single one
        pattern = "\n+"
        result = Regex.Replace(result, pattern, vbLf)

        Return result
    End Function

    Private Shared Function GetPageSource(url As Object, referer As Object) As String
        Dim sb As New StringBuilder()
        Dim myHttpWebRequest As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        myHttpWebRequest.UserAgent = "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/28.0.1500.52 Safari/537.36"
        ' Load passes Nothing here, so no Referer header is sent.
        myHttpWebRequest.Referer = DirectCast(referer, String)

        Using myHttpWebResponse As System.Net.HttpWebResponse = DirectCast(myHttpWebRequest.GetResponse(), System.Net.HttpWebResponse)
            Using myStream As Stream = myHttpWebResponse.GetResponseStream()

                ' The buffer matches a positive ContentLength up to 8192 bytes. For example, a
                ' length of 500 gives a 500-byte buffer, and an unknown length (-1) gives 8192.
                Dim buf() As Byte = New Byte(CInt(If(myHttpWebResponse.ContentLength > 0, Math.Min(myHttpWebResponse.ContentLength, 8192L), 8192L)) - 1) {}
                ' The response is always decoded as UTF-8. The Decoder keeps a multi-byte
                ' character that is split between two reads until its remaining bytes arrive.
                Dim utf8Decoder As Decoder = Encoding.UTF8.GetDecoder()
                Dim chars() As Char = New Char(Encoding.UTF8.GetMaxCharCount(buf.Length) - 1) {}
                Dim count As Integer = myStream.Read(buf, 0, buf.Length)
                Do While (count <> 0)
                    Dim charCount As Integer = utf8Decoder.GetChars(buf, 0, count, chars, 0)
                    sb.Append(chars, 0, charCount)
                    count = myStream.Read(buf, 0, buf.Length)
                Loop
                ' Calling with flush True writes out any bytes the decoder still holds after the
                ' stream ends.
                Dim tailCount As Integer = utf8Decoder.GetChars(buf, 0, 0, chars, 0, True)
                sb.Append(chars, 0, tailCount)
            End Using
        End Using

        Return sb.ToString
    End Function

    Public Shared Function IsValidURL(url As String) As Boolean
        Return ExprEvalEngine.CheckURL(url)
    End Function

    Public Shared Function ExtractEmails(html As String) As List(Of String)
        ' Matches are returned in page order, and repeats are kept.
        Dim matchesHref As MatchCollection = Regex.Matches(html, "[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]{2,4}")
        Dim result As New List(Of String)
        For Each match As Match In matchesHref
            Dim detected As String = match.Value
            If String.IsNullOrEmpty(detected) OrElse detected.StartsWith("javascript:") Then
                Continue For
            End If

            Dim link As String = detected
            result.Add(link)
        Next match
        Return (result)
    End Function

    Public Shared Function ParseMetaData(html As String) As List(Of HtmlMeta)
        Dim endHeadPos, startHeadPos As Integer
        Dim result As New List(Of HtmlMeta)
        endHeadPos = html.IndexOf("</head>", StringComparison.CurrentCultureIgnoreCase)
        startHeadPos = html.LastIndexOf("<head", endHeadPos, StringComparison.CurrentCultureIgnoreCase)
        Return result
    End Function

    Public Shared Function GetHTMLHead(html As String) As String
        Dim endHeadPos As Integer = html.IndexOf("</head>")
        Dim startHeadPos As Integer = html.LastIndexOf("<head", endHeadPos)
        ' The search is case-sensitive. The result starts at the opening "<head" tag and stops
        ' just before "</head>".
        Return html.Substring(startHeadPos, (endHeadPos - startHeadPos))
    End Function

    Public Shared Function IsValidEmailFormat(s As String) As Boolean
        Return ExprEvalEngine.CheckEmail(s)
    End Function

End Class
