Option Compare Text

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace MIROVAN.RSSFeedEngine

''' <summary>
''' Base of every feed object (feed items, folders, feeds, RSS images and enclosures): the engine
''' base with its disposal, plus named settings kept with the object and the walk over the items
''' below it.
''' </summary>
<Serializable()> _
Public MustInherit Class FeedBase
    Inherits EngineClassBase

    ''' <summary>
    ''' Settings by name (section\name when a section is given).
    ''' </summary>
    Private ReadOnly _ConfigData As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Private Shared Function ConfigKey(ByVal name As String, ByVal section As String) As String
        If String.IsNullOrEmpty(section) Then Return name
        Return section & "\" & name
    End Function

    ''' <summary>
    ''' The setting stored under name (in section), or defaultValue when none is stored.
    ''' </summary>
    Public Function GetConfigData(Of T)(ByVal name As String, ByVal section As String, ByVal defaultValue As T) As T
        Dim value As Object = Nothing
        If Not _ConfigData.TryGetValue(ConfigKey(name, section), value) OrElse value Is Nothing Then Return defaultValue
        If TypeOf value Is T Then Return DirectCast(value, T)
        Return DirectCast(Convert.ChangeType(value, GetType(T)), T)
    End Function

    ''' <summary>
    ''' Stores a setting under name (in section).
    ''' </summary>
    Public Sub SetConfigData(ByVal name As String, ByVal value As Object, Optional ByVal section As String = "")
        _ConfigData(ConfigKey(name, section)) = value
    End Sub

    ''' <summary>
    ''' The items below this one: a folder's FeedItems. Other feed objects have none.
    ''' </summary>
    <Browsable(False), XmlIgnore()> _
    Public ReadOnly Property Children() As FeedItems
        Get
            Dim folder As FeedFolder = TryCast(Me, FeedFolder)
            If folder Is Nothing Then Return Nothing
            Return folder.FeedItems
        End Get
    End Property

    ''' <summary>
    ''' Gives this item, and the items below it, new GUIDs. With MaintainLinks the items below keep
    ''' this item as their Parent.
    ''' </summary>
    Public Sub ResetGUID(Optional ByVal MaintainLinks As Boolean = True)
        Dim item As FeedItemBase = TryCast(Me, FeedItemBase)
        If item IsNot Nothing Then item.GUID = Guid.NewGuid().ToString()

        Dim below As FeedItems = Me.Children
        If below Is Nothing Then Return
        For Each child As FeedItem In below
            If MaintainLinks Then child.Parent = TryCast(Me, FeedItem)
            child.ResetGUID(MaintainLinks)
        Next
    End Sub

End Class

End Namespace
