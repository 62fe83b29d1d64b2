Option Compare Text

Imports System.Xml

Namespace MIROVAN.RSSFeedEngine
''' <summary>
''' Collection of RSSItem. Add(Item) keeps Links unique, and the output and count methods look only
''' at items whose Status is New.
''' </summary>
<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class RSSItems
    Inherits EngineCollectionBase(Of RSSItem)

    Private rssItemsShowImage As Boolean

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(RSSItems))
    End Sub

    ''' <summary>
    ''' The FeedRSS this Item Belongs too. When Loading from XML the RSSFeed passes down this reference. Cuts down Infinite References.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property FeedRSS() As FeedRSS

    ''' <summary>
    ''' Adds a new RSSItem Class to the collection using the Add method inherited form the CollectionBase Class.
    ''' </summary>
    ''' <returns>A New RSSItem Class</returns>
    ''' <remarks>Adds an item to the RSSItems Collection.</remarks>
    Public Shadows Function Add() As RSSItem

        Dim rssItem As New RSSItem

        MyBase.AddItem(rssItem)
        ' Sets DateStamp to now. Status is New either way, because New is the enumeration's zero
        ' value.
        rssItem.Initialize()


        Return rssItem

    End Function

    ''' <summary>
    ''' Adds a new RSSItem Class to the Collection using the Add method inherited form the CollectionBase Class.
    ''' </summary>
    ''' <returns>A New RSSItem Class</returns>
    ''' <remarks>Adds an item to the RSSItems Collection.</remarks>
    Public Shadows Function Insert() As RSSItem

        ' This also appends at the end and skips Initialize, so DateStamp keeps Date's default
        ' value. Status is still New because that member is zero.
        Dim rssItem As New RSSItem

        MyBase.AddItem(rssItem)

        Return rssItem

    End Function

    ''' <summary>
    ''' Adds an RSSItem Class to the collection using the Add method inherited form the CollectionBase Class.
    ''' An existing Item with the same Link is removed first.
    ''' </summary>
    ''' <returns>The added RSSItem</returns>
    Public Shadows Function Add(ByVal Item As RSSItem) As RSSItem

        ' Relies on GetItemByLink and Remove(Link) to drop the earlier item with this Link. The
        ' replacement is appended, so it moves to the end. A Nothing Item throws here.
        If Not GetItemByLink(Item.Link) Is Nothing Then Remove(Item.Link)

        ' Add to the End
        MyBase.AddItem(Item)

        ' Return the Added Item
        Return Item

    End Function


    ''' <summary>
    ''' The first item whose Link is link (ignoring case), or Nothing.
    ''' </summary>
    Public Function GetItemByLink(ByVal link As String) As RSSItem
        For Each SIt As RSSItem In Me.Items
            If SIt.Link = link Then Return SIt
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the first item whose Link is link; False when there is none.
    ''' </summary>
    Public Overloads Function Remove(ByVal link As String) As Boolean
        Dim SIt As RSSItem = GetItemByLink(link)
        If SIt Is Nothing Then Return False
        Return MyBase.Remove(SIt)
    End Function

    ''' <summary>
    ''' Loads and Parses a String containing RSS Item XML
    ''' </summary>
    ''' <param name="strxml">The RSSItem XML String.</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function AddXML(ByVal strXML As String) As Boolean

        ' Temporary XML Doc for Loading and Parsing the XMl string
        Dim tempXMLDoc As New System.Xml.XmlDocument

        Try
            ' Load The XML String.
            tempXMLDoc.XmlResolver = Nothing
            ' With no resolver, LoadXml fetches no external DTDs or entities. Malformed text
            ' returns False with nothing added.
            tempXMLDoc.LoadXml(strXML)
            Return AddXML(tempXMLDoc.DocumentElement)
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads an Parses an XMLNode containing RSSItem XML
    ''' </summary>
    ''' <param name="xmlNode">The RSSItems XMLNode</param>
    ''' <returns>A Boolean Value indicating success or failure.</returns>
    Public Overloads Function AddXML(ByVal xmlNode As System.Xml.XmlNode) As Boolean

        ' The Node Extended Xml
        Dim rssextendedxmlnode As System.Xml.XmlNode
        ' Should Feed Items Show Images?
        Dim rssShowImage As Boolean

        Dim rssItem As RSSItem

        Try

            ' Extended Items Xml
            rssextendedxmlnode = xmlNode.SelectSingleNode("extendedxml")
            If rssextendedxmlnode Is Nothing Then
                rssShowImage = False
            Else
                ' Option Compare Text makes this match true in any letter case. If extendedxml
                ' lacks rssimageon, InnerText throws and False is returned before any item is
                ' added.
                rssShowImage = If(rssextendedxmlnode.SelectSingleNode("rssimageon").InnerText = "true", True, False)
            End If


            ' Only direct children named item are read. An item that fails to load is skipped
            ' silently, and the result is True even when none were added.
            For Each tempXMLNode As System.Xml.XmlNode In xmlNode.SelectNodes("item")

                rssItem = New RSSItem()

                ' The flag comes from this node's extendedxml, but each item reads its content
                ' from its own extendedxml.
                If rssItem.LoadXML(tempXMLNode, rssShowImage) Then
                    Add(rssItem)
                End If

            Next

            Return True

        Catch rssException As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts the container to HTML
    ''' </summary>
    Public Function GetHTML() As String

        Dim strXML As New System.Text.StringBuilder

        For Each SIt As RSSItem In Me.Items
            Select Case SIt.Status

                Case RSSItem.RSSItemStatuses.RSS_Item_Status_New
                    strXML.Append(SIt.GetHTML)

            End Select
        Next

        Return strXML.ToString

    End Function

    ''' <summary>
    ''' Converts the container XML to a String
    ''' </summary>
    Public Function GetXML() As String

        Dim strXML As New System.Text.StringBuilder

        For Each SIt As RSSItem In Me.Items
            Select Case SIt.Status
                Case RSSItem.RSSItemStatuses.RSS_Item_Status_New
                    strXML.Append(SIt.GetXML)
            End Select
        Next

        Return strXML.ToString

    End Function

    ''' <summary>
    ''' Gets the Count of all Items that are new.
    ''' </summary>
    ''' <returns>The Count of New Items.</returns>
    Public Function GetNewItemsCount() As Integer

        Dim intCount As Integer = 0

        For Each SIt As RSSItem In Me.Items
            Select Case SIt.Status
                Case RSSItem.RSSItemStatuses.RSS_Item_Status_New
                    intCount += 1
            End Select
        Next

        Return intCount

    End Function


End Class
End Namespace
