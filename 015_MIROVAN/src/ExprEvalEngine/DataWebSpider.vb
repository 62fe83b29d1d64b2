' Pairs a small URL holder with shared helpers that work on text the caller supplies. The helpers
' extract link targets, body content and e-mail addresses by regex, test e-mail format, and check
' a URL by normalising its scheme and then sending a live HEAD request. The instance fields and
' the shared helpers share no state, so the helpers need no object.
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions
Imports MIROVAN.ExprEvalEngine.DataConvertor
Imports abot.Core
Imports abot.Poco
Namespace ExprEvalEngine
Public Class DataWebSpider

    Private _url As String
    Private _title As String
    Private _links As List(Of String)
    Private _body As String

#Region " Constructor "
    Public Sub New()

    End Sub

#End Region

#Region " Public Properties "

    Public Property URL() As String
        Get
            Return Me._url
        End Get
        Set(ByVal value As String)
            Me._url = value
        End Set
    End Property

    Public ReadOnly Property Title() As String
        Get
            Return Me._title
        End Get
    End Property

    Public ReadOnly Property Links() As List(Of String)
        Get
            Return Me._links
        End Get
    End Property

    Public ReadOnly Property Body() As String
        Get
            Return Me._body
        End Get
    End Property

#End Region

#Region " Methods "

    Public Sub Load()
    End Sub

    Public Sub Load(ByVal strURL As String)

        Me.URL = strURL

    End Sub

    Public Shared Function GetTitle(ByVal URL As String) As String

        Return Nothing

    End Function

    ''' <summary>
    ''' With no pattern, or only whitespace, the default matches a or area tags. It captures href in
    ''' group 3 when double-quoted, group 4 when single-quoted and group 5 when unquoted, so a
    ''' custom pattern must keep those group numbers.
    ''' </summary>
    Public Shared Function ExtractLinks(ByVal html As String, Optional ByVal pattern As String = "") As List(Of String)
        If pattern Is Nothing OrElse pattern.Trim() = "" Then
            pattern = "<(a|area).*?href=(""(.*?)""|'(.*?)'|(\S+)).*?>"
        End If

        Dim m As MatchCollection = Regex.Matches(html, pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Dim href As String = String.Empty
        Dim links As New List(Of String)()

        ' The first non-empty group wins. For <a href='x.html'>, group 3 is empty and group 4
        ' gives x.html. Matches with all three groups empty are dropped, and repeats are kept.
        For Each s In m
            href = String.Empty
            Dim g1 As Group = s.Groups(3)
            If g1.Value <> String.Empty Then
                href = g1.Value
            Else
                Dim g2 As Group = s.Groups(4)

                If g2.Value <> String.Empty Then
                    href = g2.Value
                Else
                    Dim g3 As Group = s.Groups(5)

                    If g3.Value <> String.Empty Then
                        href = g3.Value
                    End If
                End If
            End If

            If Not href = String.Empty Then
                links.Add(href)

            End If
        Next s

        Return links
    End Function

    Public Shared Function GetBody(ByVal url As String) As String
        ' getHtmlMatch applies this pattern to the passed string itself, so the argument must be
        ' HTML text. Without Singleline, '.' stops at line breaks, so a body spread over several
        ' lines yields an empty string.
        Dim pattern As String = "<body.*?>(.*?)</body>"

        Return getHtmlMatch(url, pattern)
    End Function

    Private Shared Function getHtmlMatch(ByVal html As Object, ByVal pattern As Object) As String
        Dim m = Regex.Match(CStr(html), CStr(pattern))

        Return m.Groups(1).Value

    End Function

    Public Shared Function IsValidURL(ByVal url As String) As Boolean
        ' Since the input parameter of URL can be changed in this method, we make a copy of it and prefix with http://
        Dim copyurl As String = url
        Dim compatible As Boolean = True

        ' If the url eg yahoo.com does not start with http:// we prefix it.
        ' If condition added to avoid arguement exception
        If Not url.StartsWith("http://") AndAlso Not url.StartsWith("https://") Then
            copyurl = "http://" + url
        End If

        ' We now use the compatible constraint. If the constraint is met we change the compatible boolean to true
        Dim uriResult As Uri
        ' An address that does not parse returns False here with no network traffic.
        compatible = Uri.TryCreate(copyurl, UriKind.Absolute, uriResult)

        If compatible = False Then
            Return compatible
        End If
        ' We now create a HttpWebRequest object to fetch the response of the URL and check if the compatible boolean is changed from true to false
        ' If value of compatible reamins true than the url is valid other wise not
        Dim test As HttpWebRequest = TryCast(WebRequest.Create(copyurl), HttpWebRequest)
        ' HEAD asks only for headers, and the request is sent when GetResponse runs.
        test.Method = "HEAD"
        Dim testresponse As HttpWebResponse
        Try
            Using testStream As WebResponse = test.GetResponse()
                Using reader As StreamReader = New StreamReader(testStream.GetResponseStream())
                    Console.WriteLine(reader.ReadToEnd())
                End Using

                ' Get response from the url
                testresponse = TryCast(test.GetResponse(), HttpWebResponse)
                testStream.Close()
            End Using
        Catch ex As WebException
            If ex.Response IsNot Nothing Then
                ex.Response.Close()
            End If

            compatible = False

        End Try

        Return compatible
    End Function

    Public Shared Function GetHTMLHead(ByVal URL As String) As String


        Return Nothing

    End Function

    Public Shared Function IsValidEmailFormat(ByVal s As String) As Boolean
        ' Accepts a quoted local part, or one that begins and ends with a letter or digit and has
        ' no doubled dots. The domain must be a bracketed dotted quad of one-to-three-digit
        ' numbers or labels ending in a 2 to 6 letter suffix.
        Dim pattern As String = "^(?("")("".+?""@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]*\.)+[a-zA-Z]{2,6}))$"
        Return Regex.IsMatch(s, pattern)
    End Function

    Public Shared Function ExtractEmails(ByVal html As String) As List(Of String)
        Dim rex As Regex = New Regex("[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]")
        Dim m As MatchCollection = rex.Matches(html)
        Dim l As List(Of String) = New List(Of String)

        For Each match In m
            l.Add(match.value)
        Next

        Return l
    End Function

    Public Shared Function ParseMetaData(ByVal doc As String) As List(Of System.Web.UI.HtmlControls.HtmlMeta)

        Dim Ret As List(Of System.Web.UI.HtmlControls.HtmlMeta) = New List(Of System.Web.UI.HtmlControls.HtmlMeta)()

        Return Ret
    End Function


#End Region

End Class

End Namespace
