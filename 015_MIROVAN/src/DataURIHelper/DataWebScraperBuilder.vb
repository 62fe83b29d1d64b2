' Describes a web-scraping data source as a set of designer-facing properties layered on
' DataHTMLBuilderRead. The properties cover crawler limits, the crawl action, and include/exclude
' filters for crawled pages, link URLs, link domains and page content. Each property carries
' ComponentModel attributes that set its grid category, label, help text and editor.
' RefreshProperties.All makes a property grid re-read every property after any one is edited. As
' written, each getter returns a constant (True, 0 or Nothing) and each setter stores nothing.
' Parse, GetBuilder and GetParameters return Nothing, and HasParams returns True for any input.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization


Namespace DataURIHelper

    ''' <summary>
    ''' Marks the type for runtime serialization of its fields; the runtime serializer also requires
    ''' every base type in the chain to be serializable.
    ''' </summary>
    <Serializable()> _
    Public Class DataWebScraperBuilder
        Inherits DataHTMLBuilderRead

#Region " Member Variables "

        '* Web Crawler
        Private _WebCrawler As Boolean
        Private _MaxCrawlPages As Integer
        Private _MaxCrawlDepth As Integer

        '* Crawler
        Private _CrawlAction As CrawlActions
        Private _CrawlConfigFile As String

        '* Crawl Filters
        Private _CrawlFilter As String
        Private _CrawlFilterFile As String
        Private _CrawlFilterAction As CrawlerFilterActions

        '* Link Filters
        Private _LinkURLFilter As String
        Private _LinkURLFilterFile As String
        Private _LinkURLFilterAction As CrawlerFilterActions

        Private _LinkDomainFilter As String
        Private _LinkDomainFilterFile As String
        Private _LinkDomainFilterAction As CrawlerFilterActions

        '* Content Filters
        Private _ContentFilter As String
        Private _ContentFilterFile As String
        Private _ContentFilterAction As CrawlerFilterActions

#End Region ' Member Variables


#Region " Enumerations "

        ''' <summary>
        ''' Flags with distinct power-of-two values, so actions combine with Or. For example,
        ''' Content Or Links is 1 Or 4 = 5, and all four together give 15. Test one action with
        ''' (value And CrawlActions.Links) &lt;&gt; 0. Test None by equality, because And with 0 is
        ''' always 0.
        ''' </summary>
        <Flags()> _
        Public Enum CrawlActions As Integer

            None = 0
            Content = 1
            MetaData = 2
            Links = 4
            Emails = 8

        End Enum

        ''' <summary>
        ''' Not a Flags enum: the three values are exclusive choices, and None (0) is what an unset
        ''' field or a converted Nothing yields.
        ''' </summary>
        Public Enum CrawlerFilterActions As Integer

            None = 0
            Include = 1
            Exclude = 2

        End Enum

#End Region ' Enumerations


#Region " Constructors "

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' The URI text goes straight to the DataHTMLBuilderRead constructor; this class adds no
        ''' parsing or checking of its own.
        ''' </summary>
        Public Sub New(ByVal URI As String)
            MyBase.New(URI)

        End Sub

        Public Sub New(ByVal uriValue As Uri)
            MyBase.New(uriValue)

        End Sub

#End Region ' Constructors


#Region " Data Properties "

#Region " Web Crawler "

        ''' <summary>
        ''' Get returns True whatever was last assigned, and Set has no body. RefreshProperties.All
        ''' still makes the grid re-query all properties after an edit here.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Enabled")> _
        <Description("Enable the Web Crawler.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property WebCrawler() As Boolean
            Get
                Return True

            End Get
            Set(value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Get always returns 0, so any code reading this as a page limit sees zero regardless of
        ''' what the grid set.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Max Pages")> _
        <Description("The Maximum Number of Pages to Crawl.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property MaxCrawlPages() As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Get always returns 0; the value assigned is not kept.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Max Depth")> _
        <Description("The Maximum Depth to Crawl.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property MaxCrawlDepth() As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' The FileDialogFilter text uses the .NET file dialog format, alternating label and
        ''' pattern separated by "|". Here that gives two entries: XML files and all files.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Config File")> _
        <Description("The Location of the Web Crawler Config XML File.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <FileDialogFilter("XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property CrawlConfigFile() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

#End Region ' Web Crawler

#Region " Web Crawl "

        ''' <summary>
        ''' The Flags enum is edited through FlagEnumUIEditor, so a single value can hold several
        ''' actions at once.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Crawl Action")> _
        <Description("The Crawl Action either to Crawl and Download Web Page Content, Web Page Links and / or Emails.")> _
        <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property CrawlAction() As CrawlActions
            Get
                ' Nothing converted to an enum in VB is its zero value, so this returns
                ' CrawlActions.None (0).
                Return Nothing

            End Get
            Set(ByVal value As CrawlActions)

            End Set
        End Property

#End Region ' Web Crawl

#Region " Web Filtering "

#Region " Crawl Filters "

        ''' <summary>
        ''' The grid groups properties by the Category attribute, not by #Region, so this crawl
        ''' filter shows under "Web Crawler" while link and content filters show under "Web
        ''' Filtering". MultilineStringEditor lets the list be typed over several lines.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Crawl Filter")> _
        <Description("The Crawler Filter is a comma separated list of URL or Domain Filters for Web Pages being Included or Excluded in the Index.")> _
        <Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property CrawlFilter() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Web Crawler")> _
        <DisplayName("Crawl Filter File")> _
        <Description("The Location of the Web Crawler Filter File. The Crawl Filter File is a list of URL or Domain Filters for Web Pages being Included or Excluded in the Index.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property CrawlFilterFile() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Return Nothing yields CrawlerFilterActions.None (0), neither Include nor Exclude.
        ''' </summary>
        <Category("Web Crawler")> _
        <DisplayName("Crawl Filter Action")> _
        <Description("The Crawler Filter Action to Include or Exclude a Web Page being included in the Index.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property CrawlFilterAction() As CrawlerFilterActions
            Get
                Return Nothing

            End Get
            Set(ByVal value As CrawlerFilterActions)

            End Set
        End Property

#End Region ' Crawl Filters

#Region " Link Filters "

        ''' <summary>
        ''' Grouped under "Web Filtering" with the other link and content filters; Get returns
        ''' Nothing, so no filter text is ever read back.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Link URL Filter")> _
        <Description("The Link URL Filter is a comma separated list of Filters for Links being Included or Excluded in the Web Page Link Extract.")> _
        <Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property LinkURLFilter() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Web Filtering")> _
        <DisplayName("Link URL Filter File")> _
        <Description("The Location of the Link URL Filter File. The Link Filter File is a list of Filters for Links being Included or Excluded in the Web Page Link Extract.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property LinkURLFilterFile() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Returns CrawlerFilterActions.None (0) through the Nothing-to-enum conversion.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Link URL Filter Action")> _
        <Description("The Link URL Filter Action to Include or Exclude Filtered Links in the Web Page Link Extract.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property LinkURLFilterAction() As CrawlerFilterActions
            Get
                Return Nothing

            End Get
            Set(ByVal value As CrawlerFilterActions)

            End Set
        End Property

        ''' <summary>
        ''' Same pattern as LinkURLFilter, aimed at domains rather than full link URLs; Get returns
        ''' Nothing.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Link Domain Filter")> _
        <Description("The Link Domain Filter is a comma separated list of Filters for Domains being Included or Excluded in the Web Page Link Extract.")> _
        <Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property LinkDomainFilter() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Web Filtering")> _
        <DisplayName("Link Domain Filter File")> _
        <Description("The Location of the Link Domain Filter File. The Link Filter File is a list of Filters for Domains being Included or Excluded in the Web Page Link Extract.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property LinkDomainFilterFile() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Returns None (0) for the same reason as LinkURLFilterAction.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Link Domain Filter Action")> _
        <Description("The Link Domain Filter Action to Include or Exclude Filtered Links in the Web Page Link Extract.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property LinkDomainFilterAction() As CrawlerFilterActions
            Get
                Return Nothing

            End Get
            Set(ByVal value As CrawlerFilterActions)

            End Set
        End Property

#End Region ' Link Filters

#Region " Content Filters "

        ''' <summary>
        ''' Get returns Nothing and Set has no body, so HasContentFilter does not depend on this
        ''' value.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Content Filter")> _
        <Description("The Content Filter is a comma separated list of Filters for Web Pages being Included or Excluded in the Index.")> _
        <Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property ContentFilter() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        <Category("Web Filtering")> _
        <DisplayName("Content Filter File")> _
        <Description("The Location of the Web Content Filter File. The Content Filter File is a list of Filters for Web Pages being Included or Excluded in the Index.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <FileDialogFilter("TXT files (*.txt)|*.txt|All files (*.*)|*.*")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        Public Property ContentFilterFile() As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Returns None (0) through the Nothing-to-enum conversion.
        ''' </summary>
        <Category("Web Filtering")> _
        <DisplayName("Content Filter Action")> _
        <Description("The Content Filter Action to Include or Exclude a Web Page being included in the Index.")> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property ContentFilterAction() As CrawlerFilterActions
            Get
                Return Nothing

            End Get
            Set(ByVal value As CrawlerFilterActions)

            End Set
        End Property

        ''' <summary>
        ''' Browsable(False) hides this from the property grid and XmlIgnore keeps it out of
        ''' XmlSerializer output. Being read-only it holds no state, and it returns True whether or
        ''' not ContentFilter or ContentFilterFile is set.
        ''' </summary>
        <Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property HasContentFilter() As Boolean
            Get
                Return True

            End Get
        End Property

#End Region ' Content Filters

#End Region ' Web Filtering

#End Region ' Data Properties


#Region " Shared Methods "

        ''' <summary>
        ''' Shared members are not virtual, and Shadows hides the base Parse by name.
        ''' DataWebScraperBuilder.Parse runs this version, while DataHTMLBuilderRead.Parse runs the
        ''' base one. This version returns Nothing for every input.
        ''' </summary>
        Public Shared Shadows Function Parse(ByVal webUri As String) As DataWebScraperBuilder
            Return Nothing

        End Function

#End Region ' Shared Methods


#Region " Methods "

        ''' <summary>
        ''' Overridable with an empty body; DataWebScraperBuilderFile overrides it, and a call
        ''' through a base-typed reference dispatches to the override.
        ''' </summary>
        Public Overridable Sub SetDefaults()

        End Sub

        ''' <summary>
        ''' Overridable and empty here; the file-list subclass supplies its own override.
        ''' </summary>
        Public Overridable Sub SetData(ByVal Data As String)

        End Sub

        ''' <summary>
        ''' Overrides the base GetBuilder, so any caller holding a base reference to this type gets
        ''' Nothing back.
        ''' </summary>
        Public Overrides Function GetBuilder() As String
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns Nothing; DataWebScraperBuilderFile overrides it, so the result depends on the
        ''' runtime type.
        ''' </summary>
        Public Overridable Function GetParameters() As String
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns True for every Data, including Nothing and the empty string.
        ''' </summary>
        Public Shared Function HasParams(ByVal Data As String) As Boolean
            Return True

        End Function

#End Region ' Methods

    End Class

End Namespace
