Imports System.Xml

Namespace MIROVAN.RSSFeedEngine
''' <summary>
''' Image details held as text. Height and Width are never parsed as numbers, and no value is
''' checked on load.
''' </summary>
<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class RSSImage
    Inherits FeedBase

    ''' <summary>
    ''' The 'link' RSS Image Link
    ''' </summary>
    Private rssi_Link As String
    ''' <summary>
    ''' The 'url' RSS Image URL
    ''' </summary>
    Private rssi_URL As String
    ''' <summary>
    ''' The 'height' RSS Image Height
    ''' </summary>
    Private rssi_Height As String
    ''' <summary>
    ''' The 'width' RSS Image Width
    ''' </summary>
    Private rssi_Width As String

    ''' <summary>
    ''' Creates a new instance of the RSSImage Class
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Shared Sub New()
        ' A failed license check leaves RSSImage unusable for the application domain.
        System.ComponentModel.LicenseManager.Validate(GetType(RSSImage))
    End Sub

    ''' <summary>
    ''' Gets or Sets the RSS Image Link
    ''' </summary>
    <System.ComponentModel.DisplayName("Link")> _
    <System.ComponentModel.Category("RSS Image")> _
    <System.ComponentModel.Description("The RSS Image Link.")> _
    Public Property Link() As String
        Get
            Return rssi_Link
        End Get
        Set(ByVal Value As String)
            rssi_Link = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Image URL
    ''' </summary>
    <System.ComponentModel.Category("RSS Image")> _
    <System.ComponentModel.DisplayName("URL")> _
    <System.ComponentModel.Description("The RSS Image URL.")> _
    Public Property URL() As String
        Get
            Return rssi_URL
        End Get
        Set(ByVal Value As String)
            rssi_URL = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Image Height
    ''' </summary>
    <System.ComponentModel.DisplayName("Height")> _
    <System.ComponentModel.Category("RSS Image")> _
    <System.ComponentModel.Description("The RSS Image Height.")> _
    Public Property Height() As String
        Get
            Return rssi_Height
        End Get
        Set(ByVal Value As String)
            rssi_Height = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the RSS Image Width
    ''' </summary>
    <System.ComponentModel.Category("RSS Image")> _
    <System.ComponentModel.DisplayName("Width")> _
    <System.ComponentModel.Description("The RSS Image Width.")> _
    Public Property Width() As String
        Get
            Return rssi_Width
        End Get
        Set(ByVal Value As String)
            rssi_Width = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads and Parses a String containing RSS Image XML.
    ''' </summary>
    ''' <param name="strxml">The RSS Image XML String.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function LoadXML(ByVal strxml As String) As Boolean
        Dim rssdoc As New XmlDocument
        Try
            ' Stops LoadXml from fetching external DTDs or entities that the text refers to.
            ' Malformed text returns False.
            rssdoc.XmlResolver = Nothing
            rssdoc.LoadXml(strxml)
            Return LoadXML(rssdoc.DocumentElement)

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads and Parses a XmlNode containing RSS Image XML.
    ''' </summary>
    ''' <param name="xmlNode">The RSS Image XML Node.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function LoadXML(ByVal xmlNode As System.Xml.XmlNode) As Boolean

        ' The Node for Image Parsing
        Dim rssnode As System.Xml.XmlNode

        Try

            ' Get RSS Image Link
            rssnode = xmlNode.SelectSingleNode("link")
            ' A missing element leaves its field as it was, and only the first match of each name
            ' is read.
            If Not rssnode Is Nothing Then Me.rssi_Link = rssnode.InnerText

            ' Get RSS Image URL
            rssnode = xmlNode.SelectSingleNode("url")
            If Not rssnode Is Nothing Then Me.rssi_URL = rssnode.InnerText

            ' Get RSS Image Height
            rssnode = xmlNode.SelectSingleNode("height")
            If Not rssnode Is Nothing Then Me.rssi_Height = rssnode.InnerText

            ' Get RSS Image Width
            rssnode = xmlNode.SelectSingleNode("width")
            If Not rssnode Is Nothing Then Me.rssi_Width = rssnode.InnerText

            ' True only means no exception occurred. It is returned even when no element was
            ' found, so check IsValidURL before using the URL.
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Parses a String containing RSS Image XML.
    ''' </summary>
    ''' <param name="strxml">The RSS Image XML String.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Function ParseXML(ByVal strxml As String) As Boolean

        ' Same as LoadXML with a string; the result is passed through unchanged.
        Return LoadXML(strxml)

    End Function

    ''' <summary>
    ''' Checks that the RSS Image has a URL.
    ''' </summary>
    Public Function IsValidURL() As Boolean

        ' Rejects only Nothing and the empty string. Whitespace counts as a URL, and the format is
        ' not checked.
        Return Not String.IsNullOrEmpty(Me.rssi_URL)

    End Function

    ''' <summary>
    ''' Converts the container XML to a String
    ''' </summary>
    Public Function GetXML() As String

        Dim strXML As New System.Text.StringBuilder

        Return strXML.ToString

    End Function

    ''' <summary>
    ''' Converts the container to HTML
    ''' </summary>
    Public Function GetHTML() As String

        Dim strXML As New System.Text.StringBuilder

        Return strXML.ToString

    End Function

End Class
End Namespace
