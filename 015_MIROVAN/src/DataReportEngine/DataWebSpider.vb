' Downloads a web page and pulls out its title, body and anchor links, and offers shared helpers
' that scan HTML for e-mail addresses and the head section. Load fetches the HTML once through
' FilePermissions.GetHTMLPage and fills the three read-only fields from that same text. Title,
' Body and Links therefore reflect the last Load call and are Nothing before the first one.
' Several helpers delegate to FilePermissions, which passes title, body and URL checks on to
' ExprEvalEngine.DataWebSpider.
Imports MIROVAN.DataReportEngine.Files
Imports HtmlAgilityPack
Imports System.Web.UI.HtmlControls
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

Namespace DataReportEngine
Public Class DataWebSpider

    Private _url As String
    Private _title As String
    Private _links As List(Of String)
    Private _body As String
    Property URL As String
        Get
            Return _url
        End Get
        Set(value As String)
            _url = value
        End Set
    End Property


    ReadOnly Property Title As String
        Get
            Return _title
        End Get
    End Property

    ReadOnly Property Links As List(Of String)
        Get
            Return _links
        End Get
    End Property

    ReadOnly Property Body As String
        Get
            Return _body
        End Get
    End Property
    Public Sub Load()


        Load(URL)


    End Sub
    Public Sub Load(ByVal address As String)

        Dim html As String = FilePermissions.GetHTMLPage(address)

        _body = GetBody(html)
        ' Takes the inner text of the first title element in any letter case, across line breaks;
        ' with no match Groups(1).Value is empty, so Title becomes an empty string rather than
        ' Nothing.
        _title = Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value.Trim()
        ' Each link is prefixed with the loaded address itself.
        _links = ExtractLinks(html, address)

    End Sub


#Region "Shared"

    Public Shared Function GetTitle(address As String) As String

        Return FilePermissions.GetWebPageTitle(address)


    End Function

    Public Shared Function ExtractLinks(html As String, Optional fromURL As String = "") As List(Of String)

        Dim links As New List(Of String)


        ' Matches only anchors whose opening tag starts with the literal a href= right after the
        ' angle bracket, and only on a single line, so anchors with another attribute before href
        ' are skipped.
        Dim fileregex As New Regex("<a href=[^>]*>.*?</a>", RegexOptions.IgnoreCase)

        Dim matchresult As MatchCollection = fileregex.Matches(html)

        For Each m In matchresult

            links.Add(ParseLink(m.Value, fromURL))

        Next

        Return links

    End Function
    Public Shared Function GetBody(html As String) As String


        Dim body As String = FilePermissions.GetHTMLPageBody(html)

        Try

            Return body

        Catch ex As Exception

        End Try

        Return body


    End Function

    ''' <summary>
    ''' For an anchor with href docs/index.html and fromURL base/, splitting on &gt; puts the
    ''' opening tag first; splitting that tag on double quotes leaves the href value at index 1,
    ''' giving base/docs/index.html. The href must be double-quoted for index 1 to exist, and no
    ''' separator is inserted.
    ''' </summary>
    Private Shared Function ParseLink(value As Object, fromURL As Object) As String

        '<a href=".ERROR_Reporting/index.html">ERROR_Reporting</a>/
        Dim Link As String = ""

        Dim strings As String() = value.Split({">"}, StringSplitOptions.RemoveEmptyEntries)

        Dim name As String = strings(1)

        strings = strings(0).Split({""""}, StringSplitOptions.RemoveEmptyEntries)

        Link = fromURL & strings(1)

        Return Link
    End Function
    Public Shared Function IsValidURL(address As String) As Boolean


        Return FilePermissions.IsValidURL(address)

    End Function

#Region "Meta Data"

    Public Shared Function ExtractEmails(html As String) As List(Of String)

        Dim emails As New List(Of String)
        Dim emailregex As New System.Text.RegularExpressions.Regex("([0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})")
        ' Candidates come from the unanchored pattern; each is rechecked whole by
        ' IsValidEmailFormat and kept once, in first-seen order, with duplicates compared
        ' case-sensitively.
        For Each m In emailregex.Matches(html)


            If IsValidEmailFormat(m.Value) = True Then

                If emails.Contains(m.Value) = False Then

                    emails.Add(m.Value)

                End If


            End If

        Next

        Return emails

    End Function

    Public Shared Function ParseMetaData(html As String) As List(Of HtmlMeta)


        Dim Metas As New List(Of HtmlMeta)

        Return Metas


    End Function
    Public Shared Function GetHTMLHead(html As String) As String


        ' Returns everything before the first lowercase closing head tag, opening markup included;
        ' an uppercase closing tag counts as absent.
        If html = String.Empty Then Return ""

        If html.Contains("</head>") = False Then Return ""

        Return html.Split({"</head>"}, StringSplitOptions.RemoveEmptyEntries).First

    End Function

#End Region


    Public Shared Function IsValidEmailFormat(ByVal email As String) As Boolean
        ' The anchored form of the ExtractEmails pattern: the local part must start and end with a
        ' letter or digit, and the last domain label must be 2 to 9 letters.
        Return Regex.IsMatch(email, "^[0-9a-zA-Z]([-.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9}$")
    End Function

#End Region
End Class

End Namespace
