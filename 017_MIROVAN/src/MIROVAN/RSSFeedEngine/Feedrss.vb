Option Compare Text
Option Explicit On
Option Infer On

Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text
Imports System.Xml.Serialization
Imports MIROVAN.DataURIHelper

Namespace MIROVAN.RSSFeedEngine

    '''<summary>
    '''The Feed RSS Class.
    '''</summary>
    <Serializable(), LicenseProvider(GetType(FeedLicenseProvider))> _
    Public Class FeedRSS
        Inherits FeedItem

#Region "Variables"

        Private VTemporary As Boolean
        Private WithEvents Downloader As Downloader

        Private VDisposed As Boolean
        Private VLoadFromWeb As Boolean

        Private FHTMLLines As StringBuilder
        Private FRSS As RSS

        Private VFeedURL As String
        Private VUser As String
        Private VPassword As String
        Private VWebsite As String
        Private VCSSFile As String
        Private VHTMLOutputOption As FeedRSS.HTMLOutputOptions

        Private FEnableAutoUpdate As Boolean
        Private FEnableUpdateAlert As Boolean

        Private VUpdatePolicy As FeedRSS.FeedUpdatePolicy
        Private VUpdateFrequency As FeedRSS.UpdateFrequencies

#End Region 'Variables

#Region "Constructor"

        '''<summary>
        '''Validates the License of the Feed RSS Class.
        '''</summary>
        Shared Sub New()
            ' The shared constructor runs once, before first use of FeedRSS. If
            ' LicenseManager.Validate throws, it surfaces as a TypeInitializationException, and
            ' the type cannot be used for the rest of that AppDomain.
            LicenseManager.Validate(GetType(FeedRSS))
        End Sub

        '''<summary>
        '''Feed RSS Constructor.
        '''</summary>
        Public Sub New()
            ' The base FeedItem is initialised before any field below is assigned, so the base
            ' state exists first.
            MyBase.New()

            Me.VTemporary = False

            Me.VDisposed = False

            ' Each instance gets its own Downloader. Because the field is declared WithEvents, any
            ' Handles clause on Downloader events is wired up by this assignment.
            Me.Downloader = New Downloader

            Me.FRSS = Nothing
            Me.FHTMLLines = Nothing

            ' Text fields start as empty strings rather than Nothing.
            Me.VFeedURL = ""
            Me.VUser = ""
            Me.VPassword = ""
            Me.VWebsite = ""
            Me.VCSSFile = ""
            ' HTML_Output_All sets no exclusion flag, so the full content is output.
            Me.VHTMLOutputOption = FeedRSS.HTMLOutputOptions.HTML_Output_All

            Me.FEnableAutoUpdate = True
            Me.FEnableUpdateAlert = True

            ' The default schedule is Store_Frequency (0) with Every_1_Hour (5).
            Me.VUpdatePolicy = FeedRSS.FeedUpdatePolicy.Store_Frequency
            Me.VUpdateFrequency = FeedRSS.UpdateFrequencies.Every_1_Hour

        End Sub

#End Region 'Constructor

#Region "Properties"

        '''<summary>
        '''Gets if the Feed Is Loaded.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property IsLoaded() As Boolean
            Get
                Return Me.FRSS IsNot Nothing
            End Get
        End Property

        '''<summary>
        '''Gets if the Feed Is Set for Outputting.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property IsOutput() As Boolean
            Get
                Return True
            End Get
        End Property

        '''<summary>
        '''Gets the Feed Item HTML Output.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property HTMLContent() As String
            Get
                ' XmlIgnore keeps runtime-only values like this one out of the XML written by
                ' XmlSerializer. Browsable(False) hides them from the property grid.
                Return Me.GetHTML()
            End Get
        End Property

        '''<summary>
        '''Gets the Feed Item RSS Output.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public Property RSS() As RSS
            Get
                Return Me.FRSS
            End Get
            Set(ByVal value As MIROVAN.RSSFeedEngine.RSS)
                Me.FRSS = value
            End Set
        End Property

        '''<summary>
        '''Gets the HTML Output File Name.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property HTMLPathName() As String
            Get
                Return Nothing
            End Get
        End Property

        '''<summary>
        '''Gets or sets the Feed's Image, shown beside its details.
        '''</summary>
        <Browsable(False), XmlIgnore()> _
        Public Property Image() As System.Drawing.Image

        '''<summary>
        '''Gets or sets the Custom CSS File.
        '''</summary>
        <Category("Feed Style"), DisplayName("CSS File")> _
        <Description("The File of the Custom CSS Style Sheet for the Feed HTML Output.")> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*")> _
        Public Property CSSFile() As String
            Get
                Return Me.VCSSFile
            End Get
            Set(ByVal value As String)
                Me.VCSSFile = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the HTML Output Option for Feeds Content.
        '''</summary>
        <Category("Feed Style"), DisplayName("Output Options")> _
        <Description("Gets or sets the HTML Output Option for Feed Content.")> _
        <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
        Public Property HTMLOutputOption() As FeedRSS.HTMLOutputOptions
            Get
                Return Me.VHTMLOutputOption
            End Get
            Set(ByVal value As FeedRSS.HTMLOutputOptions)
                Me.VHTMLOutputOption = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the URL Address of the Feed RSS.
        '''</summary>
        <Category("Feed Location"), DisplayName("URL")> _
        <Description("The URL of the Feed RSS.")> _
        Public Property URL() As String
            Get
                Return Me.VFeedURL
            End Get
            Set(ByVal value As String)
                Me.VFeedURL = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the Authentication User.
        '''</summary>
        <Category("Feed Security"), DisplayName("User")> _
        <Description("The User Name for accessing the Feed if authentication is required.")> _
        Public Property User() As String
            Get
                Return Me.VUser
            End Get
            Set(ByVal value As String)
                Me.VUser = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the Authentication Password.
        '''</summary>
        <PasswordPropertyText(True), Category("Feed Security"), DisplayName("Password")> _
        <Description("The Password for accessing the Feed if authentication is required.")> _
        Public Property Password() As String
            Get
                ' PasswordPropertyText only masks the value in the property grid. It does not
                ' change how the value is stored or serialized.
                Return Me.VPassword
            End Get
            Set(ByVal value As String)
                Me.VPassword = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the Feed Website.
        '''</summary>
        <Category("Feed Location"), DisplayName("Website")> _
        <Description("The Website for the Feed.")> _
        Public Property Website() As String
            Get
                Return Me.VWebsite
            End Get
            Set(ByVal value As String)
                Me.VWebsite = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets if Auto Update is Enabled or Disabled.
        '''</summary>
        <Category("Feed Updates"), DisplayName("Auto Update")> _
        <Description("Enables or disables the Auto Update for the Feed Item.")> _
        Public Property EnableAutoUpdate() As Boolean
            Get
                Return Me.FEnableAutoUpdate
            End Get
            Set(ByVal value As Boolean)
                Me.FEnableAutoUpdate = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets if Update Alert is Enabled or Disabled.
        '''</summary>
        <Category("Feed Updates"), DisplayName("Update Alert")> _
        <Description("The Enable Update Alert flag for the Feed Item.")> _
        Public Property EnableUpdateAlert() As Boolean
            Get
                Return Me.FEnableUpdateAlert
            End Get
            Set(ByVal value As Boolean)
                Me.FEnableUpdateAlert = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the Feed Update Time Interval.
        '''</summary>
        <Category("Feed Updates"), DisplayName("Update Frequency")> _
        <Description("The Update Frequency for the Feed Item.")> _
        Public Property UpdateFrequency() As FeedRSS.UpdateFrequencies
            Get
                Return Me.VUpdateFrequency
            End Get
            Set(ByVal value As FeedRSS.UpdateFrequencies)
                Me.VUpdateFrequency = value
            End Set
        End Property

        '''<summary>
        '''Gets or sets the Feed Update Policy.
        '''</summary>
        <Category("Feed Updates"), DisplayName("Update Policy")> _
        <Description("The Update Policy for the Feed Item.")> _
        Public Property UpdatePolicy() As FeedRSS.FeedUpdatePolicy
            Get
                Return Me.VUpdatePolicy
            End Get
            Set(ByVal value As FeedRSS.FeedUpdatePolicy)
                Me.VUpdatePolicy = value
            End Set
        End Property

        '''<summary>
        '''Gets the Last Update Timestamp.
        '''</summary>
        <Category("Feed Updates"), DisplayName("Last Update"), [ReadOnly](True)> _
        <Description("The Timestamp of the Last Feed Update to a Local File.")> _
        <XmlIgnore()> _
        Public ReadOnly Property LastUpdate() As String
            Get
                ' XmlIgnore keeps this out of serialized XML, while ReadOnly(True) still shows it
                ' in the grid without allowing edits.
                Return Nothing
            End Get
        End Property

#End Region 'Properties

#Region "Methods"

        '''<summary>
        '''Gets the Feed Item Name.
        '''</summary>
        Public Function GetName() As String
            ' The channel's title, or the URL while the feed is not loaded.
            Return If(Me.GetChannelTitle(), Me.VFeedURL)
        End Function

        '''<summary>
        '''Gets the Channel Title of the RSS File.
        '''</summary>
        Public Function GetChannelTitle() As String
            If Me.FRSS Is Nothing Then Return Nothing
            Return Me.FRSS.Title
        End Function

        '''<summary>
        '''Initializes the Feed Item.
        '''</summary>
        Public Sub Initialize()
        End Sub

        '''<summary>
        '''Disposes the Feed Item.
        '''</summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        End Sub

        '''<summary>
        '''Cancels the Load Operation.
        '''</summary>
        Public Sub Cancel()
        End Sub

        '''<summary>
        '''Clears the Feed Item.
        '''</summary>
        Public Sub Clear()
            Me.FRSS = Nothing
            Me.FHTMLLines = Nothing
        End Sub

        '''<summary>
        '''Gets the Local Path of the Feed RSS Item.
        '''</summary>
        Public Function GetLocalPath() As String
            ' A folder of its own (named by the feed's GUID) under the user's local feeds folder.
            Return System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "Feeds", Me.GUID)
        End Function

        '''<summary>
        '''Gets the HTML Local File Name of the Feed RSS.
        '''</summary>
        Public Function GetLocalFileNameHTML() As String
            Return "feed.html"
        End Function

        '''<summary>
        '''Gets the RSS Local File Name of the Feed.
        '''</summary>
        Public Function GetLocalFileNameRSS() As String
            Return "feed.xml"
        End Function

        '''<summary>
        '''Gets the RSS Local Path and File Name of the Feed.
        '''</summary>
        Public Function GetLocalPathNameRSS() As String
            Return System.IO.Path.Combine(Me.GetLocalPath(), Me.GetLocalFileNameRSS())
        End Function

        '''<summary>
        '''Gets the HTML Local Path and File Name of the Feed.
        '''</summary>
        Public Function GetLocalPathNameHTML() As String
            Return System.IO.Path.Combine(Me.GetLocalPath(), Me.GetLocalFileNameHTML())
        End Function

        '''<summary>
        '''Gets the count of New Items tha Channel has.
        '''</summary>
        Public Function GetChannelsNewItems() As Integer
            If Me.FRSS Is Nothing Then Return 0
            Return Me.FRSS.Items.GetNewItemsCount()
        End Function

        '''<summary>
        '''Loads the Feed from the Web.
        '''</summary>
        Public Function LoadFromWeb(Optional ByVal e As Boolean = True) As Boolean
            ' The feed's URL, with the user and password when the feed asks for them. False when
            ' the URL is not valid, the server can't be reached or the answer is no feed.
            If Not Me.IsValidURL() Then Return False
            Try
                Using client As New System.Net.WebClient
                    If Me.VUser <> "" Then client.Credentials = New System.Net.NetworkCredential(Me.VUser, Me.VPassword)
                    client.Encoding = Encoding.UTF8
                    Return Me.LoadText(client.DownloadString(Me.VFeedURL))
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        '''<summary>
        '''Load the Feed from Local XML File.
        '''</summary>
        Public Function LoadLocal(Optional ByVal e As String = "") As Boolean
            ' The file named, or the feed's own URL when it names a file.
            Dim path As String = e
            If path = "" AndAlso Me.IsValidURL() AndAlso New Uri(Me.VFeedURL).IsFile Then path = New Uri(Me.VFeedURL).LocalPath
            If path = "" OrElse Not System.IO.File.Exists(path) Then Return False
            Try
                Return Me.LoadText(System.IO.File.ReadAllText(path))
            Catch ex As Exception
                Return False
            End Try
        End Function

        '''<summary>
        '''Reads the feed document (RSS 2.0 or Atom) into the feed's RSS.
        '''</summary>
        Private Function LoadText(ByVal text As String) As Boolean
            Dim doc As New System.Xml.XmlDocument
            doc.XmlResolver = Nothing
            doc.LoadXml(text)
            Dim channel As New RSS
            If Not channel.LoadXML(doc) Then Return False
            channel.Items.FeedRSS = Me
            Me.FRSS = channel
            Return True
        End Function

        '''<summary>
        '''Loads the Feed RSS.
        '''</summary>
        Public Function Load(Optional ByVal e As Boolean = False, Optional ByVal ac As Boolean = True) As Boolean
            ' A feed whose URL names a file is read from it; any other from the web.
            If Me.IsValidURL() AndAlso New Uri(Me.VFeedURL).IsFile Then Return Me.LoadLocal()
            Return Me.LoadFromWeb(ac)
        End Function

        '''<summary>
        '''Loads the XML Serialized Feed RSS Item.
        '''</summary>
        Public Function LoadXML(ByVal e As String) As Boolean
            ' The feed as SaveXML wrote it (an RSS 2.0 file).
            Return Me.LoadLocal(e)
        End Function

        '''<summary>
        '''Merges the Feed RSS with the Local Files if any.
        '''</summary>
        Public Function Merge() As Boolean
            ' The items of the local copy that the feed no longer gives are kept, then the
            ' merged feed becomes the local copy. False when the feed is not loaded.
            If Me.FRSS Is Nothing Then Return False
            If System.IO.File.Exists(Me.GetLocalPathNameRSS()) Then
                Dim local As New FeedRSS
                If local.LoadLocal(Me.GetLocalPathNameRSS()) Then Me.Merge(local)
            End If
            Me.SaveXML()
            Return True
        End Function

        '''<summary>
        '''Merges the Feed RSS with the Local Files if any.
        '''</summary>
        Public Function Merge(ByVal e As FeedRSS) As Boolean
            ' Adds the items of the other feed whose link this feed does not hold yet.
            If Me.FRSS Is Nothing OrElse e Is Nothing OrElse e.RSS Is Nothing Then Return False
            For Each item As RSSItem In e.RSS.Items
                If Me.FRSS.Items.GetItemByLink(item.Link) Is Nothing Then Me.FRSS.Items.Add(item)
            Next
            Return True
        End Function

        '''<summary>
        '''Saves the Feed in HTML Format.
        '''</summary>
        Public Function SaveHTML() As Boolean
            Me.CreateLocalFolder()
            Return Me.SaveHTML(Me.GetLocalPathNameHTML())
        End Function

        '''<summary>
        '''Saves the Feed in HTML Format.
        '''</summary>
        Public Function SaveHTML(ByVal e As String) As Boolean
            ' False when the feed is not loaded.
            Dim html As String = Me.GetHTML()
            If html Is Nothing Then Return False
            System.IO.File.WriteAllText(e, html, Encoding.UTF8)
            Return True
        End Function

        '''<summary>
        '''Gets the RSS Feed in HTML Format.
        '''</summary>
        Public Function GetHTML() As String
            ' The channel (title and description, unless left out) and its new items.
            If Me.FRSS Is Nothing Then Return Nothing
            Me.FHTMLLines = New StringBuilder
            Me.FHTMLLines.Append("<html><head><title>").Append(System.Net.WebUtility.HtmlEncode(Me.FRSS.Title)).Append("</title></head><body>")
            If (Me.VHTMLOutputOption And HTMLOutputOptions.HTML_Output_NoChannelInfo) = 0 Then
                Me.FHTMLLines.Append("<h1>").Append(System.Net.WebUtility.HtmlEncode(Me.FRSS.Title)).Append("</h1>")
                Me.FHTMLLines.Append("<p>").Append(System.Net.WebUtility.HtmlEncode(Me.FRSS.Description)).Append("</p>")
            End If
            Me.FHTMLLines.Append(Me.FRSS.Items.GetHTML()).Append("</body></html>")
            Return Me.FHTMLLines.ToString()
        End Function

        '''<summary>
        '''Copies the CSS File to Local Folder.
        '''</summary>
        Private Sub CopyCssFile(ByVal e As String)
        End Sub

        '''<summary>
        '''Gets the Header Template for HTML Output.
        '''</summary>
        Private Function GetHtmlHeaderTemplate() As String
            Return Nothing
        End Function

        '''<summary>
        '''Gets the HTML Final Body for HTML Output.
        '''</summary>
        Private Function GetFinalBody() As String
            Return Nothing
        End Function

        '''<summary>
        '''Saves the Feed in XML Format.
        '''</summary>
        Public Sub SaveXML()
            Me.CreateLocalFolder()
            Me.SaveXML(Me.GetLocalPathNameRSS())
        End Sub

        '''<summary>
        '''Saves the Feed in XML Format.
        '''</summary>
        Public Sub SaveXML(ByVal e As String, Optional ByVal ac As String = "")
            ' The channel and all its items as an RSS 2.0 file (ac: another channel title).
            If Me.FRSS Is Nothing Then Return
            Dim items As New StringBuilder
            For Each item As RSSItem In Me.FRSS.Items
                items.Append(item.GetXML())
            Next
            Dim doc As New System.Xml.XmlDocument
            doc.LoadXml("<rss version=""2.0""><channel/></rss>")
            Dim channel As System.Xml.XmlElement = doc.DocumentElement.FirstChild
            channel.AppendChild(doc.CreateElement("title")).InnerText = If(ac <> "", ac, If(Me.FRSS.Title, ""))
            channel.AppendChild(doc.CreateElement("link")).InnerText = If(Me.FRSS.Link, "")
            channel.AppendChild(doc.CreateElement("description")).InnerText = If(Me.FRSS.Description, "")
            Dim fragment As System.Xml.XmlDocumentFragment = doc.CreateDocumentFragment()
            fragment.InnerXml = items.ToString()
            channel.AppendChild(fragment)
            doc.Save(e)
        End Sub

        '''<summary>
        '''Creates Local Folder.
        '''</summary>
        Public Sub CreateLocalFolder()
            System.IO.Directory.CreateDirectory(Me.GetLocalPath())
        End Sub

        '''<summary>
        '''Deletes Local Data of the Feed.
        '''</summary>
        Public Function DeleteLocal() As Boolean
            ' The feed's local folder and its files; True when none is left.
            Try
                If System.IO.Directory.Exists(Me.GetLocalPath()) Then System.IO.Directory.Delete(Me.GetLocalPath(), True)
                Return True
            Catch ex As System.IO.IOException
                Return False
            End Try
        End Function

        '''<summary>
        '''Gets the Feed Item Local File Name based on a GUID.
        '''</summary>
        Public Function GetLocalFileNameFromGUID(ByVal e As String) As String
            Return Nothing
        End Function

        '''<summary>
        '''Gets the Feed Item Local File Name Based on RSS Element Type.
        '''</summary>
        Public Function GetLocalFileNameFromURL() As String
            Return Nothing
        End Function

        '''<summary>
        '''Gets the Feed Item Local File Name Based on RSS Source URL.
        '''</summary>
        Public Function GetLocalFileNameFromURL(ByVal e As String) As String
            Return Nothing
        End Function

        '''<summary>
        '''Gets the Feed Item Local File Name Based on Element and Source URL.
        '''</summary>
        Public Function GetLocalFileNameFromURL(ByVal e As String, ByVal ac As String) As String
            Return Nothing
        End Function

        '''<summary>
        '''Validates the URL.
        '''</summary>
        Public Function IsValidURL() As Boolean
            ' An absolute http, https or file address.
            Dim address As Uri = Nothing
            If Not Uri.TryCreate(Me.VFeedURL, UriKind.Absolute, address) Then Return False
            Return address.Scheme = Uri.UriSchemeHttp OrElse address.Scheme = Uri.UriSchemeHttps OrElse address.Scheme = Uri.UriSchemeFile
        End Function

#End Region 'Methods

#Region "Enumerations"

        '''<summary>
        '''Flags for the Output of HTML File.
        '''</summary>
        <Flags()> _
        Public Enum HTMLOutputOptions As Integer
            ''' <summary>
            ''' These are bit flags, combined with Or and tested with And. For example,
            ''' NoChannelInfo Or NoItemImage = 1 + 4 = 5. HTML_Output_All is 0, so it cannot be
            ''' detected with And; compare the whole value with 0 instead. A new flag must use the
            ''' next unused bit, 1 &lt;&lt; 4, so that it does not overlap an existing one.
            ''' </summary>
            HTML_Output_All = 0
            HTML_Output_NoChannelInfo = 1 << 0
            HTML_Output_NoChannelImage = 1 << 1
            HTML_Output_NoItemImage = 1 << 2
            HTML_Output_NoImages = 1 << 3
        End Enum

        '''<summary>
        '''Updates Enumerations.
        '''</summary>
        Public Enum UpdateFrequencies As Integer
            ''' <summary>
            ''' The values are ordinal positions, not minutes. Every_1_Hour is 5, not 60. Any code
            ''' that maps a member to an interval must translate it explicitly. XmlSerializer writes
            ''' enum members by name, so renaming a member breaks reading XML saved with the old
            ''' name.
            ''' </summary>
            Every_5_Mins = 0
            Every_10_Mins = 1
            Every_15_Mins = 2
            Every_30_Mins = 3
            Every_45_Mins = 4
            Every_1_Hour = 5
            Every_2_Hours = 6
            Every_3_Hours = 7
            Every_6_Hours = 8
            Every_9_Hours = 9
            Every_12_Hours = 10
            Every_18_Hours = 11
            Every_1_Day = 12
            Every_2_Days = 13
            Every_3_Days = 14
            Every_4_Days = 15
            Every_5_Days = 16
            Every_6_Days = 17
            Every_1_Week = 18
            Every_2_Week = 19
            Every_3_Week = 20
            ''' <summary>
            ''' Every_Month is the last value (21). A range check over this enum must include it.
            ''' </summary>
            Every_Month = 21
        End Enum

        '''<summary>
        '''Update Policy Enumerations.
        '''</summary>
        Public Enum FeedUpdatePolicy As Integer
            ''' <summary>
            ''' Store_Frequency is 0, the enum's default value, so an unset or Nothing value
            ''' resolves to it.
            ''' </summary>
            Store_Frequency = 0
            ''' <summary>
            ''' XmlSerializer stores this policy by member name, so renaming either member breaks
            ''' loading previously saved items.
            ''' </summary>
            Feed_Frequency = 1
        End Enum

#End Region 'Enumerations

    End Class

End Namespace
