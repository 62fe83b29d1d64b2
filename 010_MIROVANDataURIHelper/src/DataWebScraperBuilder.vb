' Holds the web crawler and link, domain and content filter options for the web scraper data URI,
' and converts them to and from the URI's parameter text. SetData strips the scheme, resets every
' option through SetDefaults and then reads key=value segments. GetParameters appends, after the
' base class's parameters, only the options that differ from their def constants. Because reading
' resets first and writing leaves defaults out, values written by GetBuilder read back the same
' through SetData, apart from any literal ~ or | in path-like values. HasParams tells whether a
' string carries any of these keys.
Option Strict On
Option Explicit On
Option Infer On

Imports System.ComponentModel
Imports System.ComponentModel.Design

''' <summary>
''' Serializable allows binary serialization of the option fields, and the LicenseProvider attribute
''' names the provider that LicenseManager.Validate consults in the shared constructor.
''' </summary>
<Serializable(),
LicenseProvider(GetType(MIROVAN.DataURIHelper.ComponentsLicenseProvider))> _
Public Class DataWebScraperBuilder
    Inherits DataHTMLBuilderRead

    ''' <summary>
    ''' Runs once per type, before the first instance or shared member is used. If
    ''' LicenseManager.Validate rejects the type, it throws from a type initializer, and the type
    ''' stays unusable for the rest of the application domain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataWebScraperBuilder))
    End Sub

    ''' <summary>
    ''' The fields declared here start at False, 0, Nothing and None, the same values as the def
    ''' constants, so GetParameters writes none of this class's keys for a new builder.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new DataWebScraperBuilder instance based on the specified string.
    ''' </summary>
    ''' <param name="value">The URI string used to construct the DataWebScraperBuilder.</param>
    Public Sub New(ByVal value As String)
        ' Only passes the string to the base. Parse follows this with SetData, which resets every
        ' option and reads them again from the same string.
        MyBase.New(value)
    End Sub

    ''' <summary>
    ''' Creates a new <see cref="DataWebScraperBuilder"/> instance with the specified <see cref="T:System.Uri"/> instance.
    ''' </summary>
    ''' <param name="uri">A <see cref="T:System.Uri"/>.</param>
    Public Sub New(ByVal uri As Uri)
        MyBase.New(uri)
    End Sub

    ''' <summary>
    ''' Flag values combine with Or, e.g. Content Or Links = 5. ToString of that value gives
    ''' "Content, Links", which GetParameters lowers and SetData reads back, because Enum.Parse
    ''' accepts comma-separated names and here ignores case.
    ''' </summary>
    <Flags()> _
    Public Enum CrawlActions
        None = 0
        Content = 1
        MetaData = 2
        Links = 4
        Emails = 8
    End Enum

    ''' <summary>
    ''' RefreshProperties.All makes a property grid query every property again after this one
    ''' changes. Category, DisplayName and Description here and below only shape the grid and take
    ''' no part in parsing.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Enabled"), _
    Description("Enable the Web Crawler.")> _
    Public Property WebCrawler() As Boolean
        Get
            Return _WebCrawler
        End Get
        Set(ByVal value As Boolean)
            _WebCrawler = value
        End Set
    End Property
    Private _WebCrawler As Boolean

    ''' <summary>
    ''' Zero is the default and is left out of GetParameters. Any other value is written under the
    ''' short key maxpages, while SetData accepts both maxcrawlpages and maxpages. No range is
    ''' checked, so a negative value is stored and written as it is.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Max Pages"), _
    Description("The Maximum Number of Pages to Crawl.")> _
    Public Property MaxCrawlPages() As Integer
        Get
            Return _MaxCrawlPages
        End Get
        Set(ByVal value As Integer)
            _MaxCrawlPages = value
        End Set
    End Property
    Private _MaxCrawlPages As Integer

    ''' <summary>
    ''' Follows the same rules as MaxCrawlPages: 0 is omitted, and other values are written as
    ''' maxdepth and read from maxcrawldepth or maxdepth.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Max Depth"), _
    Description("The Maximum Depth to Crawl.")> _
    Public Property MaxCrawlDepth() As Integer
        Get
            Return _MaxCrawlDepth
        End Get
        Set(ByVal value As Integer)
            _MaxCrawlDepth = value
        End Set
    End Property
    Private _MaxCrawlDepth As Integer

    ''' <summary>
    ''' In the URI the path is written with each \ as ~ and each ; as |, so C:\cfg\crawl.xml becomes
    ''' C:~cfg~crawl.xml, and SetData turns it back.
    ''' </summary>
    <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*"), _
    RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Config File"), _
    Description("The Location of the Web Crawler Config XML File."), _
      Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CrawlConfigFile() As String
        Get
            Return _CrawlConfigFile
        End Get
        Set(ByVal value As String)
            _CrawlConfigFile = value
        End Set
    End Property
    Private _CrawlConfigFile As String

    ''' <summary>
    ''' Holds a CrawlActions flag combination. None (0) is the default and is not written to the
    ''' URI.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Crawl Action"), _
    Description("The Crawl Action either to Crawl and Download Web Page Content, Web Page Links and / or Emails."), _
    Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CrawlAction() As CrawlActions
        Get
            Return _CrawlAction
        End Get
        Set(ByVal value As CrawlActions)
            _CrawlAction = value
        End Set
    End Property
    Private _CrawlAction As CrawlActions

    ''' <summary>
    ''' Kept as one raw string; nothing in this class splits it on commas. Nothing is the default,
    ''' so any other value, even an empty string, is written under crawlfilter.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Crawl Filter"), _
    Description("The Crawler Filter is a comma separated list of URL or Domain Filters for Web Pages being Included or Excluded in the Index."), _
    Editor(GetType(MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CrawlFilter() As String
        Get
            Return _CrawlFilter
        End Get
        Set(ByVal value As String)
            _CrawlFilter = value
        End Set
    End Property
    Private _CrawlFilter As String

    <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*"), _
    RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Crawl Filter File"), _
    Description("The Location of the Web Crawler Filter File. The Crawl Filter File is a list of URL or Domain Filters for Web Pages being Included or Excluded in the Index."), _
      Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property CrawlFilterFile() As String
        Get
            Return _CrawlFilterFile
        End Get
        Set(ByVal value As String)
            _CrawlFilterFile = value
        End Set
    End Property
    Private _CrawlFilterFile As String

    ''' <summary>
    ''' Not a flags enum, so each property holds one value. None (0) is the default for all four
    ''' filter action properties, and a property holding None is never written.
    ''' </summary>
    Public Enum CrawlerFilterActions
        None = 0
        Include = 1
        Exclude = 2
    End Enum

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Crawler"), _
    DisplayName("Crawl Filter Action"), _
    Description("The Crawler Filter Action to Include or Exclude a Web Page being included in the Index.")> _
    Public Property CrawlFilterAction() As CrawlerFilterActions
        Get
            Return _CrawlFilterAction
        End Get
        Set(ByVal value As CrawlerFilterActions)
            _CrawlFilterAction = value
        End Set
    End Property
    Private _CrawlFilterAction As CrawlerFilterActions


    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link URL Filter"), _
    Description("The Link URL Filter is a comma separated list of Filters for Links being Included or Excluded in the Web Page Link Extract."), _
    Editor(GetType(MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property LinkURLFilter() As String
        Get
            Return _LinkURLFilter
        End Get
        Set(ByVal value As String)
            _LinkURLFilter = value
        End Set
    End Property
    Private _LinkURLFilter As String

    <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*"), _
    RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link URL Filter File"), _
    Description("The Location of the Link URL Filter File. The Link Filter File is a list of Filters for Links being Included or Excluded in the Web Page Link Extract."), _
    Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property LinkURLFilterFile() As String
        Get
            Return _LinkURLFilterFile
        End Get
        Set(ByVal value As String)
            _LinkURLFilterFile = value
        End Set
    End Property
    Private _LinkURLFilterFile As String

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link URL Filter Action"), _
    Description("The Link URL Filter Action to Include or Exclude Filtered Links in the Web Page Link Extract.")> _
    Public Property LinkURLFilterAction() As CrawlerFilterActions
        Get
            Return _LinkURLFilterAction
        End Get
        Set(ByVal value As CrawlerFilterActions)
            _LinkURLFilterAction = value
        End Set
    End Property
    Private _LinkURLFilterAction As CrawlerFilterActions

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link Domain Filter"), _
    Description("The Link Domain Filter is a comma separated list of Filters for Domains being Included or Excluded in the Web Page Link Extract."), _
    Editor(GetType(MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property LinkDomainFilter() As String
        Get
            Return _LinkDomainFilter
        End Get
        Set(ByVal value As String)
            _LinkDomainFilter = value
        End Set
    End Property
    Private _LinkDomainFilter As String

    <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*"), _
    RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link Domain Filter File"), _
    Description("The Location of the Link Domain Filter File. The Link Filter File is a list of Filters for Domains being Included or Excluded in the Web Page Link Extract."), _
    Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property LinkDomainFilterFile() As String
        Get
            Return _LinkDomainFilterFile
        End Get
        Set(ByVal value As String)
            _LinkDomainFilterFile = value
        End Set
    End Property
    Private _LinkDomainFilterFile As String

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Link Domain Filter Action"), _
    Description("The Link Domain Filter Action to Include or Exclude Filtered Links in the Web Page Link Extract.")> _
    Public Property LinkDomainFilterAction() As CrawlerFilterActions
        Get
            Return _LinkDomainFilterAction
        End Get
        Set(ByVal value As CrawlerFilterActions)
            _LinkDomainFilterAction = value
        End Set
    End Property
    Private _LinkDomainFilterAction As CrawlerFilterActions

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Content Filter"), _
    Description("The Content Filter is a comma separated list of Filters for Web Pages being Included or Excluded in the Index."), _
    Editor(GetType(MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ContentFilter() As String
        Get
            Return _ContentFilter
        End Get
        Set(ByVal value As String)
            _ContentFilter = value
        End Set
    End Property
    Private _ContentFilter As String

    <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*"), _
    RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Content Filter File"), _
    Description("The Location of the Web Content Filter File. The Content Filter File is a list of Filters for Web Pages being Included or Excluded in the Index."), _
    Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ContentFilterFile() As String
        Get
            Return _ContentFilterFile
        End Get
        Set(ByVal value As String)
            _ContentFilterFile = value
        End Set
    End Property
    Private _ContentFilterFile As String

    <RefreshProperties(RefreshProperties.All), _
    Category("Web Filtering"), _
    DisplayName("Content Filter Action"), _
    Description("The Content Filter Action to Include or Exclude a Web Page being included in the Index.")> _
    Public Property ContentFilterAction() As CrawlerFilterActions
        Get
            Return _ContentFilterAction
        End Get
        Set(ByVal value As CrawlerFilterActions)
            _ContentFilterAction = value
        End Set
    End Property
    Private _ContentFilterAction As CrawlerFilterActions

    ''' <summary>
    ''' Returns if the scraped data from the web page having a Content Filter.
    ''' </summary>
    ''' <value>
    ''' A <see cref="Boolean"/> that is <c>true</c> if HasContentFilter; otherwise, <c>false</c>.
    ''' </value>
    <Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property HasContentFilter() As Boolean
        Get
            ' The result does not depend on ContentFilter, ContentFilterFile or
            ' ContentFilterAction; it is True for every instance. XmlIgnore keeps it out of
            ' XmlSerializer output and Browsable(False) hides it from property grids.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds through the string constructor and then calls SetData on the same string, so the
    ''' options come from a full reset and read. An unknown key is ignored, but a bad value for a
    ''' known key throws out of Parse.
    ''' </summary>
    Public Shared Function Parse(ByVal value As String) As DataWebScraperBuilder
        Dim uri As New DataWebScraperBuilder(value)

        uri.SetData(value)
        Return uri
    End Function

    ''' <summary>
    ''' Column options are set by calls with True, None, an empty prefix and True, HTML encoding
    ''' parsing is turned on, and every crawler and filter option returns to its def constant.
    ''' SetData relies on this to clear values left by an earlier string before reading a new one.
    ''' </summary>
    Public Overrides Sub SetDefaults()
        UserColumnNames(True)
        UserColumnNamesCasing(DataURIBuilder.CasingTypes.None)
        UserColumnNamesPrefix(String.Empty)
        UserColumnsIndex(True)

        HTMLEncodingParse(True)
        WebCrawler = DataWebScraperBuilder.defWebCrawler
        MaxCrawlDepth = DataWebScraperBuilder.defMaxCrawlDepth
        MaxCrawlPages = DataWebScraperBuilder.defMaxCrawlPages
        CrawlAction = DataWebScraperBuilder.defCrawlAction

        CrawlConfigFile = DataWebScraperBuilder.defCrawlConfigFile
        CrawlFilter = DataWebScraperBuilder.defCrawlFilter
        CrawlFilterFile = DataWebScraperBuilder.defCrawlFilterFile
        CrawlFilterAction = DataWebScraperBuilder.defCrawlFilterAction

        LinkDomainFilter = DataWebScraperBuilder.defLinkDomainFilter
        LinkDomainFilterFile = DataWebScraperBuilder.defLinkDomainFilterFile
        LinkDomainFilterAction = DataWebScraperBuilder.defLinkDomainFilterAction

        LinkURLFilter = DataWebScraperBuilder.defLinkURLFilter
        LinkURLFilterFile = DataWebScraperBuilder.defLinkURLFilterFile
        LinkURLFilterAction = DataWebScraperBuilder.defLinkURLFilterAction

        ContentFilter = DataWebScraperBuilder.defContentFilter
        ContentFilterFile = DataWebScraperBuilder.defContentFilterFile
        ContentFilterAction = DataWebScraperBuilder.defContentFilterAction
    End Sub

    Public Overrides Sub SetData(ByVal value As String)
        ' Removes the scheme and the one character after it, the ":" that GetBuilder puts there,
        ' e.g. schemeDataURI & ":webcrawler=true" leaves "webcrawler=true". A Nothing value throws
        ' here, before anything is reset.
        If (value.StartsWith(DataURIBuilder.schemeDataURI)) Then value = value.Substring(DataURIBuilder.schemeDataURI.Length + 1)

        ' Because the reset comes first, an option absent from the string ends at its default, not
        ' at the value from a previous SetData call.
        SetDefaults()

        ' Each segment is split into key and value at its first "=", so a value keeps its own.
        ' Keys not listed below are ignored, so parameters meant for other builders pass
        ' through. A listed key whose segment has no value separator throws when args(1) is read.
        Dim param() As String = value.Split(CChar(DataURIBuilder.paramURISplit))
        Dim args() As String

        Dim i As Integer, m As Integer = param.Length
        While (i < m)
            args = param(i).Split(New Char() {CChar(DataURIBuilder.paramEq)}, 2)

            ' Boolean.Parse accepts true or false in any case, Integer.Parse throws
            ' FormatException on non-numeric text, and Enum.Parse with ignoreCase True throws
            ' ArgumentException on an unknown name.
            Select Case (args(0))
                Case "columnnames"
                    UserColumnNames(Boolean.Parse(args(1)))
                Case "columnnamescasing"
                    UserColumnNamesCasing(CType([Enum].Parse(GetType(CasingTypes), args(1), True), CasingTypes))
                Case "columnnamesprefix"
                    UserColumnNamesPrefix(args(1))
                Case "columnsindex"
                    UserColumnsIndex(Boolean.Parse(args(1)))

                Case "htmlencodingparse"
                    HTMLEncodingParse(Boolean.Parse(args(1)))
                Case "webcrawler"
                    WebCrawler = Boolean.Parse(args(1))
                ' Each limit can be reached by two spellings. GetParameters writes only maxpages
                ' and maxdepth, and both forms read back to the same property.
                Case "maxcrawlpages", "maxpages"
                    MaxCrawlPages = Integer.Parse(args(1))
                Case "maxcrawldepth", "maxdepth"
                    MaxCrawlDepth = Integer.Parse(args(1))
                Case "crawlaction"
                    ' A combined value such as "content, links" parses to Content Or Links (5).
                    ' That only survives if the text holds no paramURISplit character, because the
                    ' segment split happens before this parse.
                    CrawlAction = CType([Enum].Parse(GetType(CrawlActions), args(1), True), CrawlActions)

                Case "configfile"
                    ' Decoding mirrors GetParameters: ~ becomes \ and | becomes ;, so
                    ' "C:~crawl|x.xml" reads as "C:\crawl;x.xml". A ~ or | that was already in the
                    ' original value is also turned into \ or ;.
                    CrawlConfigFile = args(1).Replace("~", "\").Replace("|", ";")
                Case "crawlfilter"
                    CrawlFilter = args(1).Replace("~", "\").Replace("|", ";")
                Case "filterfile"
                    CrawlFilterFile = args(1).Replace("~", "\").Replace("|", ";")
                Case "crawlfilteraction"
                    ' Enum.Parse also accepts a number string, so "1" reads as Include, and a
                    ' number such as "7" is stored although CrawlerFilterActions defines only 0 to
                    ' 2.
                    CrawlFilterAction = CType([Enum].Parse(GetType(CrawlerFilterActions), args(1), True), CrawlerFilterActions)

                Case "linkdomainfilter"
                    LinkDomainFilter = args(1).Replace("~", "\").Replace("|", ";")
                Case "linkdomainfilterfile"
                    LinkDomainFilterFile = args(1).Replace("~", "\").Replace("|", ";")
                Case "domainfilteraction"
                    LinkDomainFilterAction = CType([Enum].Parse(GetType(CrawlerFilterActions), args(1), True), CrawlerFilterActions)

                Case "linkurlfilter"
                    LinkURLFilter = args(1).Replace("~", "\").Replace("|", ";")
                Case "linkurlfilterfile"
                    LinkURLFilterFile = args(1).Replace("~", "\").Replace("|", ";")
                Case "urlfilteraction"
                    LinkURLFilterAction = CType([Enum].Parse(GetType(CrawlerFilterActions), args(1), True), CrawlerFilterActions)

                Case "contentfilter"
                    ContentFilter = args(1).Replace("~", "\").Replace("|", ";")
                Case "contentfilterfile"
                    ContentFilterFile = args(1).Replace("~", "\").Replace("|", ";")
                Case "contentfilteraction"
                    ContentFilterAction = CType([Enum].Parse(GetType(CrawlerFilterActions), args(1), True), CrawlerFilterActions)
            End Select

            i += 1
        End While
    End Sub

    ''' <summary>
    ''' The result is exactly schemeDataURI, a ":" and GetParameters, with no file part between
    ''' them. SetData undoes this by removing the scheme plus one character.
    ''' </summary>
    Public Overrides Function GetBuilder() As String
        Dim s As String = DataURIBuilder.schemeDataURI & ":" & GetParameters()

        Return s
    End Function

    Public Overrides Function GetParameters() As String
        ' Starts from the base parameters and appends one pair, prefixed with paramValQ, for each
        ' option that differs from its default. For example, WebCrawler True and MaxCrawlPages 50
        ' add paramValQ & "webcrawler" & paramEq & "true" and then paramValQ & "maxpages" &
        ' paramEq & "50".
        Dim s As String = MyBase.GetParameters

        ' Compares with defHTMLEncodingParse, not with the True that SetDefaults assigns, so after
        ' SetDefaults the key is written only if those two differ.
        If (Not DataWebScraperBuilder.defHTMLEncodingParse.Equals(HTMLEncodingParse())) Then
            s &= DataURIBuilder.paramValQ & "htmlencodingparse" & DataURIBuilder.paramEq & HTMLEncodingParse().ToString.ToLower
        End If

        If (Not DataWebScraperBuilder.defWebCrawler.Equals(WebCrawler())) Then
            s &= DataURIBuilder.paramValQ & "webcrawler" & DataURIBuilder.paramEq & WebCrawler().ToString.ToLower
        End If

        If (Not DataWebScraperBuilder.defMaxCrawlPages.Equals(MaxCrawlPages())) Then
            s &= DataURIBuilder.paramValQ & "maxpages" & DataURIBuilder.paramEq & MaxCrawlPages().ToString.ToLower
        End If

        If (Not DataWebScraperBuilder.defMaxCrawlDepth.Equals(MaxCrawlDepth())) Then
            s &= DataURIBuilder.paramValQ & "maxdepth" & DataURIBuilder.paramEq & MaxCrawlDepth().ToString.ToLower
        End If

        If (Not DataWebScraperBuilder.defCrawlAction.Equals(CrawlAction())) Then
            ' For a combined flag value, the lowered text holds ", " between names, e.g. "content,
            ' metadata", which Enum.Parse in SetData reads back.
            s &= DataURIBuilder.paramValQ & "crawlaction" & DataURIBuilder.paramEq & CrawlAction().ToString.ToLower
        End If

        ' String.Equals treats Nothing and an empty string as different. An empty path is
        ' therefore written as an empty value, and SetData reads it back as an empty string rather
        ' than Nothing.
        If (Not String.Equals(DataWebScraperBuilder.defCrawlConfigFile, CrawlConfigFile())) Then
            s &= DataURIBuilder.paramValQ & "configfile" & DataURIBuilder.paramEq & CrawlConfigFile().Replace("\", "~").Replace(";", "|")
        End If

        If (Not String.Equals(DataWebScraperBuilder.defCrawlFilter, CrawlFilter())) Then
            s &= DataURIBuilder.paramValQ & "crawlfilter" & DataURIBuilder.paramEq & CrawlFilter().Replace("\", "~").Replace(";", "|")
        End If

        If (Not String.Equals(DataWebScraperBuilder.defCrawlFilterFile, CrawlFilterFile())) Then
            s &= DataURIBuilder.paramValQ & "filterfile" & DataURIBuilder.paramEq & CrawlFilterFile().Replace("\", "~").Replace(";", "|")
        End If

        ' Enum ToString gives the member name, e.g. Include, lowered to include, which SetData
        ' parses without regard to case.
        If (Not DataWebScraperBuilder.defCrawlFilterAction.Equals(CrawlFilterAction())) Then
            s &= DataURIBuilder.paramValQ & "crawlfilteraction" & DataURIBuilder.paramEq & CrawlFilterAction().ToString.ToLower
        End If

        If (Not String.Equals(DataWebScraperBuilder.defLinkURLFilter, LinkURLFilter())) Then
            s &= DataURIBuilder.paramValQ & "linkurlfilter" & DataURIBuilder.paramEq & LinkURLFilter().Replace("\", "~").Replace(";", "|")
        End If

        If (Not String.Equals(DataWebScraperBuilder.defLinkURLFilterFile, LinkURLFilterFile())) Then
            s &= DataURIBuilder.paramValQ & "linkurlfilterfile" & DataURIBuilder.paramEq & LinkURLFilterFile().Replace("\", "~").Replace(";", "|")
        End If

        ' The keys urlfilteraction and domainfilteraction differ from the property names, but they
        ' are the ones SetData matches; renaming either side breaks the round trip.
        If (Not DataWebScraperBuilder.defLinkURLFilterAction.Equals(LinkURLFilterAction())) Then
            s &= DataURIBuilder.paramValQ & "urlfilteraction" & DataURIBuilder.paramEq & LinkURLFilterAction().ToString.ToLower
        End If

        If (Not String.Equals(DataWebScraperBuilder.defLinkDomainFilter, LinkDomainFilter())) Then
            s &= DataURIBuilder.paramValQ & "linkdomainfilter" & DataURIBuilder.paramEq & LinkDomainFilter().Replace("\", "~").Replace(";", "|")
        End If

        If (Not String.Equals(DataWebScraperBuilder.defLinkDomainFilterFile, LinkDomainFilterFile())) Then
            s &= DataURIBuilder.paramValQ & "linkdomainfilterfile" & DataURIBuilder.paramEq & LinkDomainFilterFile().Replace("\", "~").Replace(";", "|")
        End If

        If (Not DataWebScraperBuilder.defLinkDomainFilterAction.Equals(LinkDomainFilterAction())) Then
            s &= DataURIBuilder.paramValQ & "domainfilteraction" & DataURIBuilder.paramEq & LinkDomainFilterAction().ToString.ToLower
        End If

        If (Not String.Equals(DataWebScraperBuilder.defContentFilter, ContentFilter())) Then
            s &= DataURIBuilder.paramValQ & "contentfilter" & DataURIBuilder.paramEq & ContentFilter().Replace("\", "~").Replace(";", "|")
        End If

        If (Not String.Equals(DataWebScraperBuilder.defContentFilterFile, ContentFilterFile())) Then
            s &= DataURIBuilder.paramValQ & "contentfilterfile" & DataURIBuilder.paramEq & ContentFilterFile().Replace("\", "~").Replace(";", "|")
        End If

        If (Not DataWebScraperBuilder.defContentFilterAction.Equals(ContentFilterAction())) Then
            s &= DataURIBuilder.paramValQ & "contentfilteraction" & DataURIBuilder.paramEq & ContentFilterAction().ToString.ToLower
        End If

        Return s
    End Function

    ''' <summary>
    ''' These constants are shared by SetDefaults and GetParameters. An option equal to its constant
    ''' is omitted when writing and restored when reading, so changing a constant changes both the
    ''' reset value and which values get written.
    ''' </summary>
    Private Const defWebCrawler As Boolean = False
    Private Const defCrawlFilterFile As String = Nothing
    Private Const defCrawlFilterAction As CrawlerFilterActions = CrawlerFilterActions.None
    Private Const defCrawlFilter As String = Nothing

    Private Const defLinkURLFilterFile As String = Nothing
    Private Const defLinkURLFilterAction As CrawlerFilterActions = CrawlerFilterActions.None
    Private Const defLinkURLFilter As String = Nothing
    Private Const defLinkDomainFilterAction As CrawlerFilterActions = CrawlerFilterActions.None
    Private Const defLinkDomainFilterFile As String = Nothing
    Private Const defLinkDomainFilter As String = Nothing

    Private Const defContentFilterFile As String = Nothing
    Private Const defContentFilterAction As CrawlerFilterActions = CrawlerFilterActions.None
    Private Const defContentFilter As String = Nothing

    Private Const defMaxCrawlPages As Integer = 0
    Private Const defMaxCrawlDepth As Integer = 0

    Private Const defCrawlConfigFile As String = Nothing
    Private Const defCrawlAction As CrawlActions = CrawlActions.None

    ''' <summary>
    ''' Returns True when the string carries any web scraper option. It first defers to
    ''' DataURIBuilder.HasParams, then strips the scheme and searches for each key followed by "=".
    ''' The test is a substring search, so a key that appears inside a longer key or inside a value
    ''' also counts, e.g. "linkurlfilterfile=" already matches "filterfile=".
    ''' </summary>
    Public Shared Function HasParams(ByVal value As String) As Boolean
        Dim helper As Boolean
        If DataURIBuilder.HasParams(value) Then
            helper = True
            Return helper
        End If

        If (value.StartsWith(DataWebScraperBuilder.schemeDataURI)) Then value = value.Substring(DataWebScraperBuilder.schemeDataURI.Length + 1)
        Return value.Contains("htmlencodingparse=") OrElse value.Contains("webcrawler=") OrElse value.Contains("maxpages=") OrElse value.Contains("maxdepth=") OrElse value.Contains("crawlaction=") OrElse _
            value.Contains("configfile=") OrElse _
            value.Contains("crawlfilter=") OrElse value.Contains("filterfile=") OrElse value.Contains("crawlfilteraction=") OrElse _
            value.Contains("linkurlfilter=") OrElse value.Contains("linkurlfilterfile=") OrElse value.Contains("urlfilteraction=") OrElse _
            value.Contains("linkdomainfilter=") OrElse value.Contains("linkdomainfilterfile=") OrElse value.Contains("domainfilteraction=") OrElse _
            value.Contains("contentfilter=") OrElse value.Contains("contentfilterfile=") OrElse value.Contains("contentfilteraction=")
    End Function
End Class
