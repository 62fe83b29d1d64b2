Option Compare Text

Imports System.Xml

Namespace MIROVAN.RSSFeedEngine
''' <summary>
''' One feed item held as raw text fields plus an optional image and enclosure. The LicenseProvider
''' attribute names the provider used by the license check in the shared constructor.
''' </summary>
<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class RSSItem
    Inherits FeedItem

    ''' <summary>
    ''' An Enumeration of RSS Item Statuses
    ''' </summary>
    Public Enum RSSItemStatuses
        ''' <summary>
        ''' An New Item Status
        ''' </summary>
        RSS_Item_Status_New = 0
        ''' <summary>
        ''' An Item has been read Status
        ''' </summary>
        RSS_Item_Status_Read = 1
        ''' <summary>
        ''' An Item is flagged for deletion Status
        ''' </summary>
        RSS_Item_Status_Deleted = 2
    End Enum

    ''' <summary>
    ''' The 'New' RSS Item Statuses constant
    ''' </summary>
    Private Const rssi_New As String = "New"
    ''' <summary>
    ''' The 'Read' RSS Item Statuses constant
    ''' </summary>
    Private Const rssi_Read As String = "Read"
    ''' <summary>
    ''' The 'Deleted' RSS Item Statuses constant
    ''' </summary>
    Private Const rssi_Deleted As String = "Deleted"

    ''' <summary>
    ''' If an image should be shown for this item
    ''' </summary>
    Private rrsi_RSSImageOn As Boolean

    ''' <summary>
    ''' LoadXML never fills this; it is set only through the RSSImage property.
    ''' </summary>
    Private rrsi_RSSImage As RSSImage

    ''' <summary>
    ''' LoadXML builds this only when the item has an enclosure element. Otherwise it keeps its
    ''' earlier value, which is Nothing on a fresh item.
    ''' </summary>
    Private rrsi_RSSEnclosure As RSSEnclosure


    ''' <summary>
    ''' The 'link' RSS Item Link
    ''' </summary>
    Private rrsi_Link As String
    ''' <summary>
    ''' The 'comments' RSS Item comments
    ''' </summary>
    Private rrsi_Comments As String
    ''' <summary>
    ''' The 'author' RSS Item author
    ''' </summary>
    Private rrsi_Author As String
    ''' <summary>
    ''' The 'pubDate' RSS Item pubDate
    ''' </summary>
    Private rrsi_PubDate As String
    ''' <summary>
    ''' The 'Category' RSS Item Category
    ''' </summary>
    Private rrsi_Category As String
    ''' <summary>
    ''' The 'title' RSS Item title
    ''' </summary>
    Private rrsi_Subject As String
    ''' <summary>
    ''' The 'description' RSS Item description
    ''' </summary>
    Private rrsi_Content As String
    ''' <summary>
    ''' The 'source' RSS Item source
    ''' </summary>
    Private rrsi_Source As String

    ''' <summary>
    ''' The 'Date Stamp' RSS Item date stamp
    ''' </summary>
    Private rrsi_DateStamp As Date

    ''' <summary>
    ''' The 'Status' RSS Item status
    ''' </summary>
    Private rrsi_Status As RSSItemStatuses


    ''' <summary>
    ''' Creates a new instance of the RSSItem Class
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Shared Sub New()
        ' Runs once, before RSSItem is first used. If validation throws, the error surfaces as a
        ' TypeInitializationException and the type stays unusable for the rest of the application
        ' domain.
        System.ComponentModel.LicenseManager.Validate(GetType(RSSItem))
    End Sub

    ''' <summary>
    ''' RSSItems.Add() calls this, but Insert and AddXML do not, so items made there keep the
    ''' default DateStamp. Calling it again on a Read or Deleted item sets it back to New.
    ''' </summary>
    Public Sub Initialize()

        Me.rrsi_Status = RSSItemStatuses.RSS_Item_Status_New
        ' Local time, not UTC.
        Me.rrsi_DateStamp = DateTime.Now()

    End Sub

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)

        MyBase.Dispose(Disposing)

    End Sub

    ''' <summary>
    ''' Should an RSS Item Thumbnail or the Full Size Image be displayed.
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.Description("Image On determines if pictures or thumbnails are displayed in the HTML Output for each RSS Item.")> _
    <System.ComponentModel.DisplayName("RSS Image On")> _
    Public Property RSSImageOn() As Boolean
        Get
            ' LoadXML does not set this. Its ThumbNailOrImage argument only picks which content
            ' node is read.
            Return rrsi_RSSImageOn
        End Get
        Set(ByVal Value As Boolean)
            rrsi_RSSImageOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Image that is used in the Item
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property RSSImage() As RSSImage
        Get
            Return rrsi_RSSImage
        End Get
        Set(ByVal Value As RSSImage)
            rrsi_RSSImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Enclosure that is used in the Item
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property RSSEnclosure() As RSSEnclosure
        Get
            Return rrsi_RSSEnclosure
        End Get
        Set(ByVal Value As RSSEnclosure)
            rrsi_RSSEnclosure = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets or Sets the RSS Item Link
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Link")> _
    <System.ComponentModel.Description("The Link for the RSS Item.")> _
    Public Property Link() As String
        Get
            Return rrsi_Link
        End Get
        Set(ByVal Value As String)
            rrsi_Link = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Comments Link
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Comments")> _
    <System.ComponentModel.Description("The Comments for the RSS Item.")> _
    Public Property Comments() As String
        Get
            Return rrsi_Comments
        End Get
        Set(ByVal Value As String)
            rrsi_Comments = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Author
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Author")> _
    <System.ComponentModel.Description("The Author of the RSS Item.")> _
    Public Property Author() As String
        Get
            Return rrsi_Author
        End Get
        Set(ByVal Value As String)
            rrsi_Author = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Published Date
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Pub Date")> _
    <System.ComponentModel.Description("The Published Date of the RSS Item.")> _
    Public Property PubDate() As String
        Get
            ' Stored exactly as read from the feed and never parsed, so ordering by it compares
            ' text, not dates.
            Return rrsi_PubDate
        End Get
        Set(ByVal Value As String)
            rrsi_PubDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Category
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Category")> _
    <System.ComponentModel.Description("The Category of the RSS Item.")> _
    Public Property Category() As String
        Get
            Return rrsi_Category
        End Get
        Set(ByVal Value As String)
            rrsi_Category = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Subject
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Subject")> _
    <System.ComponentModel.Description("The Subject of the RSS Item.")> _
    Public Property Subject() As String
        Get
            Return rrsi_Subject
        End Get
        Set(ByVal Value As String)
            rrsi_Subject = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Content
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Content")> _
    <System.ComponentModel.Description("The Content of the RSS Item.")> _
    Public Property Content() As String
        Get
            Return rrsi_Content
        End Get
        Set(ByVal Value As String)
            rrsi_Content = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Source
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Source")> _
    <System.ComponentModel.Description("The Source of the RSS Item.")> _
    Public Property Source() As String
        Get
            Return rrsi_Source
        End Get
        Set(ByVal Value As String)
            rrsi_Source = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Status
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Status")> _
    <System.ComponentModel.Description("The Status of the RSS Item.")> _
    Public Property Status() As RSSItemStatuses
        Get
            Return rrsi_Status
        End Get
        Set(ByVal Value As RSSItemStatuses)
            rrsi_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Item Date Stamp
    ''' </summary>
    <System.ComponentModel.Category("RSS Item")> _
    <System.ComponentModel.DisplayName("Date Stamp")> _
    <System.ComponentModel.Description("The Date Stamp of the RSS Item.")> _
    Public Property DateStamp() As Date
        Get
            Return rrsi_DateStamp
        End Get
        Set(ByVal Value As Date)
            rrsi_DateStamp = Value
        End Set
    End Property

    ''' <summary>
    ''' Where the item's feed is kept: the site, the path on it, the name it is saved as, the RSS
    ''' file and the feed's URL (SearchRSS filters on them).
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property HostSite() As String
    <System.ComponentModel.Browsable(False)> Public Property ServerPath() As String
    <System.ComponentModel.Browsable(False)> Public Property RSSSaveAs() As String
    <System.ComponentModel.Browsable(False)> Public Property RSSFileName() As String
    <System.ComponentModel.Browsable(False)> Public Property RSSURL() As String

    ''' <summary>
    ''' Set when the item is marked read (MarkReadRSS), cleared when marked unread.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property Saved() As Boolean

    ''' <summary>
    ''' The address of the item, its Link (SearchURL looks items up by it).
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property URL() As String
        Get
            Return Me.Link
        End Get
    End Property

    ''' <summary>
    ''' Returns the String Status of the RSS Item
    ''' </summary>
    Public Function GetStatusText() As String

        ' Case Else covers New and any value outside the enumeration, such as a cast integer 7.
        ' The result is therefore always one of the three texts.
        Select Case Me.rrsi_Status

            Case RSSItemStatuses.RSS_Item_Status_Deleted
                Return RSSItem.rssi_Deleted

            Case RSSItemStatuses.RSS_Item_Status_Read
                Return RSSItem.rssi_Read

            Case Else
                Return RSSItem.rssi_New

        End Select

    End Function

    ''' <summary>
    ''' Loads and Parses a String containing RSS Item XML.
    ''' </summary>
    ''' <param name="strxml">The RSS Item XML String.</param>
    ''' <param name="ThumbNailOrImage">Chooses whether a Thumbnail or Image is shown in a feed.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function LoadXML(ByVal strxml As String, Optional ByRef ThumbNailOrImage As Boolean = False) As Boolean
        Dim rssdoc As New XmlDocument
        Try
            ' Stops LoadXml from fetching external DTDs or entities that the text refers to.
            rssdoc.XmlResolver = Nothing
            rssdoc.LoadXml(strxml)
            Return LoadXML(rssdoc.DocumentElement, ThumbNailOrImage)

        Catch ex As Exception
            ' Malformed text returns False and leaves every field unchanged.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads and Parses a XmlNode containing RSS Item XML.
    ''' </summary>
    ''' <param name="xmlNode">The RSS Item XML Node.</param>
    ''' <param name="ThumbNailOrImage">Chooses whether a Thumbnail or Image is shown in a feed.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function LoadXML(ByVal xmlNode As System.Xml.XmlNode, Optional ByRef ThumbNailOrImage As Boolean = False) As Boolean

        ' The Node for Source Parsing
        Dim rssnode As System.Xml.XmlNode
        ' The Node Extended Xml
        Dim rssextendedxmlnode As System.Xml.XmlNode

        ' Fields are written one at a time. When an exception ends this block with False, the
        ' fields assigned before it keep their new values.
        Try

            ' Extended Items Xml
            rssextendedxmlnode = xmlNode.SelectSingleNode("extendedxml")

            ' Get RSS Item Link
            rssnode = xmlNode.SelectSingleNode("link")
            ' Each lookup takes only the first child with that name, so later duplicates are
            ' ignored. A missing element leaves the field as it was, which is Nothing on a fresh
            ' item.
            If Not rssnode Is Nothing Then Me.rrsi_Link = rssnode.InnerText

            ' Get RSS Item Comments
            rssnode = xmlNode.SelectSingleNode("comments")
            If Not rssnode Is Nothing Then Me.rrsi_Comments = rssnode.InnerText

            ' Get RSS Item Author
            rssnode = xmlNode.SelectSingleNode("author")
            If Not rssnode Is Nothing Then Me.rrsi_Author = rssnode.InnerText

            ' Get RSS Item PubDate
            rssnode = xmlNode.SelectSingleNode("pubDate | pubdate")
            ' XPath names are case-sensitive whatever Option Compare says, so both the pubDate
            ' and pubdate spellings are named and the first in document order is read.
            If Not rssnode Is Nothing Then Me.rrsi_PubDate = rssnode.InnerText

            ' Get RSS Item Enclosure
            rssnode = xmlNode.SelectSingleNode("enclosure")
            If Not rssnode Is Nothing Then
                ' Create the RSS Enclosure that is used in the Item
                rrsi_RSSEnclosure = New RSSEnclosure
                ' All three attributes are required. A missing one makes Attributes return Nothing
                ' and InnerText then throws. The method returns False with the enclosure half
                ' filled.
                rrsi_RSSEnclosure.Length = rssnode.Attributes("length").InnerText
                rrsi_RSSEnclosure.Type = rssnode.Attributes("type").InnerText()
                rrsi_RSSEnclosure.URL = rssnode.Attributes("url").InnerText()

                ' Reached only when length, type and url were all read.
                rrsi_RSSEnclosure.Initialize()
            End If

            ' Get RSS Item Category
            rssnode = xmlNode.SelectSingleNode("category")
            If Not rssnode Is Nothing Then Me.rrsi_Category = rssnode.InnerText

            ' Start with Item Title
            rssnode = xmlNode.SelectSingleNode("title")
            If Not rssnode Is Nothing Then
                Me.rrsi_Subject = rssnode.InnerText()

                ' Handles the Title Containing HTML.
                If InStr(Me.rrsi_Subject, "<") Then
                    ' Both characters must appear somewhere, in any order, and each is then
                    ' replaced with a double quote. Example: Tom <b>Hi</b> becomes Tom "b"Hi"/b".
                    ' A title with only one of them is kept as is.
                    If InStr(Me.rrsi_Subject, ">") Then
                        Me.rrsi_Subject = Replace(Me.rrsi_Subject, "<", """")
                        Me.rrsi_Subject = Replace(Me.rrsi_Subject, ">", """")
                    End If
                End If

            End If

            ' Get Item Content. With extended xml the content or the description is used,
            ' depending on whether the full image or the thumbnail is shown.
            If rssextendedxmlnode Is Nothing Then
                ' Without extendedxml the flag is ignored and the item's own description is used.
                rssnode = xmlNode.SelectSingleNode("description")
            Else
                ' With extendedxml, True reads its content and False reads its description.
                ' Neither falls back to the item's own description.
                If ThumbNailOrImage Then rssnode = rssextendedxmlnode.SelectSingleNode("content") Else rssnode = rssextendedxmlnode.SelectSingleNode("description")
            End If

            ' rssnode is reassigned in every branch above, so a missing content node leaves
            ' Content unchanged instead of reusing an older node.
            If Not rssnode Is Nothing Then Me.rrsi_Content = rssnode.InnerText()

            ' Get RSS Item Source
            rssnode = xmlNode.SelectSingleNode("source")
            If Not rssnode Is Nothing Then Me.rrsi_Source = rssnode.InnerText

            ' Set to new by default
            Me.rrsi_Status = RSSItemStatuses.RSS_Item_Status_New

            ' Every successful load marks the item New, overwriting a Read or Deleted status on a
            ' reused instance. DateStamp is not touched.
            Return True

        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts the container XML to a String
    ''' </summary>
    Public Function GetXML() As String

        Dim strXML As New System.Text.StringBuilder

        ' The item as an RSS 2.0 item element, the elements LoadXML reads back.
        Using writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(strXML, New System.Xml.XmlWriterSettings With {.OmitXmlDeclaration = True, .ConformanceLevel = System.Xml.ConformanceLevel.Fragment})
            writer.WriteStartElement("item")
            For Each element As String() In {New String() {"title", Me.rrsi_Subject}, New String() {"link", Me.rrsi_Link}, New String() {"description", Me.rrsi_Content},
                                             New String() {"pubDate", Me.rrsi_PubDate}, New String() {"author", Me.rrsi_Author}, New String() {"category", Me.rrsi_Category},
                                             New String() {"comments", Me.rrsi_Comments}, New String() {"source", Me.rrsi_Source}}
                If element(1) IsNot Nothing Then writer.WriteElementString(element(0), element(1))
            Next
            writer.WriteEndElement()
        End Using

        Return strXML.ToString

    End Function

    ''' <summary>
    ''' Converts the container to HTML
    ''' </summary>
    Public Function GetHTML() As String

        Dim strXML As New System.Text.StringBuilder

        ' The title as a link, the date and author, then the content (HTML as the feed gives it).
        strXML.Append("<div class=""item""><h2><a href=""").Append(System.Net.WebUtility.HtmlEncode(Me.rrsi_Link)).Append(""">")
        strXML.Append(System.Net.WebUtility.HtmlEncode(Me.rrsi_Subject)).Append("</a></h2>")
        strXML.Append("<p class=""date"">").Append(System.Net.WebUtility.HtmlEncode(Me.rrsi_PubDate)).Append(" ").Append(System.Net.WebUtility.HtmlEncode(Me.rrsi_Author)).Append("</p>")
        strXML.Append("<div>").Append(Me.rrsi_Content).Append("</div></div>")

        Return strXML.ToString

    End Function


End Class
End Namespace
