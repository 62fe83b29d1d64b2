' Models one RSS item as a serializable FeedItemBase subclass whose designer-facing properties are
' grouped under "RSS Item" in a PropertyGrid. Each getter returns a fixed value: True, or Nothing,
' which becomes the type's default for Status and DateStamp. Each setter discards its argument.
' The XML loaders return True, and the XML, HTML and status-text methods return Nothing.
Option Compare Text

Imports System.Xml
Imports System.Xml.Serialization
Imports MIROVAN.XmlEditor
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports RSSGlobals

Namespace RSSFeedEngine
<Serializable()> _
Public Class RSSItem
  Inherits FeedItemBase

#Region "Public Constants"   
  ''' <summary>
  ''' Text forms that line up by position with the three RSSItemStatuses members.
  ''' </summary>
  Private Const RSS_ITEM_STATUS_NEW As String = "New"
  Private Const RSS_ITEM_STATUS_READ As String = "Read"
  Private Const RSS_ITEM_STATUS_DELETED As String = "Deleted"
#End Region

#Region "Public Enums"
  ''' <summary>
  ''' Members start at 0, so RSS_Item_Status_New is also the value of an unset Status field or of
  ''' Nothing converted to this enum.
  ''' </summary>
  Enum RSSItemStatuses
    RSS_Item_Status_New
    RSS_Item_Status_Read
    RSS_Item_Status_Deleted
  End Enum
#End Region

#Region "Private Vars"   
  Private bDirty As Boolean 'is this Item Dirty - aka has changed with respect to disk.

  Private _RSSImage As RSSImage
  Private _RSSEnclosure As RSSEnclosure

  Private _Link As String
  Private _Comments As String
  Private _Author As String
  Private _PubDate As String
  Private _Category As String
  Private _Subject As String
  Private _Content As String
  Private _Source As String
  Private _DateStamp As Date
  Private _Status As RSSItemStatuses
#End Region

#Region "Public Methods"   
  Public Sub Initialize()
  End Sub

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
  End Sub
#End Region

#Region "Public Properties"

  ''' <summary>
  ''' Category, Description and DisplayName decide how this shows in a PropertyGrid; reading it
  ''' yields True whatever was last assigned.
  ''' </summary>
  <Category("RSS Item"), _
  Description("Image On determines if pictures or thumbnails are displayed in the HTML Output for each RSS Item."), _
  DisplayName("RSS Image On")> _
  Public Property RSSImageOn() As Boolean
    Get
      Return True
    End Get
    Set(ByVal value As Boolean)
    End Set
  End Property

  ''' <summary>
  ''' Browsable(False) hides this from the property grid; reads give Nothing and assignments are
  ''' dropped.
  ''' </summary>
  <Browsable(False)> _
  Public Property RSSImage() As RSSImage
    Get
      Return Nothing
    End Get
    Set(ByVal value As RSSImage)
      'not required for an RSS Item
    End Set
  End Property

  <Browsable(False)> _
  Public Property RSSEnclosure() As RSSEnclosure
    Get
      Return Nothing
    End Get
    Set(ByVal value As RSSEnclosure)
      'not required for an RSS Item
    End Set
  End Property

  ''' <summary>
  ''' Like the string properties after it, a read returns Nothing and an assignment is dropped, so a
  ''' value set here cannot be read back.
  ''' </summary>
  <Category("RSS Item"), _
  Description("The Link for the RSS Item."), _
DisplayName("Link")> _
  Public Property Link() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Comments for the RSS Item."), _
  DisplayName("Comments")> _
  Public Property Comments() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Author of the RSS Item."), _
  DisplayName("Author")> _
  Public Property Author() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Published Date of the RSS Item."), _
  DisplayName("Pub Date")> _
  Public Property PubDate() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Category of the RSS Item."), _
  DisplayName("Category")> _
  Public Property Category() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Subject of the RSS Item."), _
  DisplayName("Subject")> _
  Public Property Subject() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Content of the RSS Item."), _
  DisplayName("Content")> _
  Public Property Content() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Source of the RSS Item."), _
  DisplayName("Source")> _
  Public Property Source() As String
    Get
      Return Nothing
    End Get
    Set(ByVal value As String)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Status of the RSS Item."), _
  DisplayName("Status")> _
  Public Property Status() As RSSItemStatuses
    Get
      ' Nothing converted to RSSItemStatuses is 0, so this yields RSS_Item_Status_New, not a null.
      Return Nothing
    End Get
    Set(ByVal value As RSSItemStatuses)
    End Set
  End Property

  <Category("RSS Item"), _
  Description("The Date Stamp of the RSS Item."), _
  DisplayName("Date Stamp")> _
  Public Property DateStamp() As Date
    Get
      ' Nothing for a Date is its default value, 1/1/0001 00:00:00, never a null reference.
      Return Nothing
    End Get
    Set(ByVal value As Date)
    End Set
  End Property
#End Region

  ''' <summary>
  ''' Returns Nothing for every status, so none of the status text constants is returned.
  ''' </summary>
  Public Function GetStatusText() As String
    Return Nothing
  End Function

  ''' <summary>
  ''' Both LoadXML overloads return True without assigning changed, so a caller's ByRef flag keeps
  ''' the value it passed in.
  ''' </summary>
  Public Function LoadXML(ByVal xmlText As String, Optional ByRef changed As Boolean = False) As Boolean
    Return True
  End Function


  Public Function LoadXML(ByVal node As XmlNode, Optional ByRef changed As Boolean = False) As Boolean
    Return True
  End Function

#Region " GetXML "
  ''' <summary>
  ''' GetXML and GetHTML return Nothing; VB's &amp; treats that as an empty string, but calling a
  ''' String member on the result throws.
  ''' </summary>
  Public Function GetXML() As String
    Return Nothing
  End Function
#End Region

#Region " GetHTML "
  Public Function GetHTML() As String
    Return Nothing
  End Function
#End Region

End Class
End Namespace
