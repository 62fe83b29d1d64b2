' Holds a web page's address, its metadata fields, its content and response details, as plain
' read/write properties. GetMedaDataXML writes the text fields as one WebPage XML element.
' TimeStamp, ContentLength, StatusCode and Document are kept on the object but not written to that
' XML.
Imports System
Imports System.Xml
Imports System.ComponentModel
Imports System.Net
Imports System.Text
Imports System.Web.UI.HtmlControls

<ComponentModel.LicenseProviderAttribute(GetType(CyneLin_DLL_Licensing_Provider.LicenseProvider))>
Public Class WebPage

    Dim _url As String
    Dim _domain As String

    Dim _title As String
    Dim _desc As String
    Dim _keyword As String
    Dim _pub As String
    Dim _auth As String
    Dim _copy As String
    Dim _content As String
    ''' <summary>
    ''' Typed as Object, so it can hold any value. No member here reads it.
    ''' </summary>
    Dim _doc As Object
    Dim _ts As Date
    Dim _clength As Long
    Dim _statuscode As HttpStatusCode

    Shared Sub New()
        LicenseManager.Validate(GetType(WebPage))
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

    Public Property Domain As String
        Get
            Return Me._domain
        End Get
        Set(value As String)
            Me._domain = value
        End Set
    End Property

    Public Property Title As String
        Get
            Return Me._title
        End Get
        Set(value As String)
            Me._title = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return Me._desc
        End Get
        Set(value As String)
            Me._desc = value
        End Set
    End Property

    Public Property Keywords As String
        Get
            Return Me._keyword
        End Get
        Set(value As String)
            Me._keyword = value
        End Set
    End Property

    Public Property Publisher As String
        Get
            Return Me._pub
        End Get
        Set(value As String)
            Me._pub = value
        End Set
    End Property

    Public Property Author As String
        Get
            Return Me._auth
        End Get
        Set(value As String)
            Me._auth = value
        End Set
    End Property

    Public Property Copyright As String
        Get
            Return Me._copy
        End Get
        Set(value As String)
            Me._copy = value
        End Set
    End Property

    Public Property Content As String
        Get
            Return Me._content
        End Get
        Set(value As String)
            Me._content = value
        End Set
    End Property

    Public Property Document As Object
        Get
            Return Me._doc
        End Get
        Set(value As Object)
            Me._doc = value
        End Set
    End Property

    Public Property TimeStamp As Date
        Get
            Return Me._ts
        End Get
        Set(value As Date)
            Me._ts = value
        End Set
    End Property

    Public Property ContentLength As Long
        Get
            Return Me._clength
        End Get
        Set(value As Long)
            Me._clength = value
        End Set
    End Property

    Public Property StatusCode As HttpStatusCode
        Get
            Return Me._statuscode
        End Get
        Set(value As HttpStatusCode)
            Me._statuscode = value
        End Set
    End Property

    Public Function GetMedaDataXML() As String
        ' The instance form passes itself to the shared overload, so both forms give the same XML.
        Return GetMedaDataXML(Me)
    End Function

    Public Shared Function GetMedaDataXML(p As WebPage) As String
        Dim sb As New System.Text.StringBuilder()
        ' Because the writer targets a StringWriter, WriteStartDocument declares encoding
        ' "utf-16", whatever encoding the string is later saved in.
        Dim w As XmlTextWriter = New XmlTextWriter(New System.IO.StringWriter(sb))

        With w
            'Root
            .WriteStartDocument()
            .WriteStartElement("WebPage")

            'Page Def
            .WriteElementString("Author", p.Author)

            ' Only Content goes through StripTagsCharArray. The other fields are written as they
            ' are, and the writer escapes characters such as '<' and '&'.
            .WriteElementString("Content", ExprEvalEngine.StripTagsCharArray(p.Content))
            .WriteElementString("Title", p.Title)
            .WriteElementString("Description", p.Description)

            .WriteElementString("Keywords", p.Keywords)
            .WriteElementString("Publisher", p.Publisher)

            .WriteElementString("Copyright", p.Copyright)
            .WriteElementString("Domain", p.Domain)

            .WriteElementString("URL", p.URL)

            .WriteEndElement()

        End With
        ' Flush moves the writer's buffered text into sb. Without it, the returned string could
        ' miss the last elements.
        w.FLush()
        Return sb.ToString
    End Function

End Class
