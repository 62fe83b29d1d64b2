Option Compare Text



Namespace MIROVAN.RSSFeedEngine


#Region " FeedItems "

<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class FeedItems
    Inherits EngineCollectionBase(Of FeedItem)


    '################################################################################

    Private mSearchCancelled As Boolean
    Private mSearchMaxRows As Integer

    Public Event Progress(ByVal RowsFound As Integer)
    Public Event SearchFound(ByVal RSSItem As RSSItem)

    Shared Sub New()
        ' A failed check in LicenseManager.Validate throws on first use of the type, so no member
        ' of it can be reached without a valid licence.
        System.ComponentModel.LicenseManager.Validate(GetType(FeedItems))
    End Sub


    '################################################################################

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SearchCancelled() As Boolean
        Get
            Return mSearchCancelled
        End Get
    End Property

    Public Sub OnProgress(ByVal RowsFound As Integer)
        RaiseEvent Progress(RowsFound)
    End Sub

    Public Sub CancelSearch()
        mSearchCancelled = True
    End Sub


    '################################################################################

    Public Overloads Function Add(ByVal mObject As FeedItem) As FeedItem
        Dim sRec As FeedItem

        Search(mObject.GUID.ToString, sRec)
        If sRec Is Nothing Then
            MyBase.Add(mObject)
        End If

        ' An entry whose GUID is already present is not added again, and the caller gets back the
        ' stored instance instead.
        Return IIf(sRec Is Nothing, mObject, sRec)
    End Function


    '################################################################################

    Default Overridable Overloads Property Item(ByVal key As Guid) As FeedItem
        Get
            Dim match As FeedItem = Nothing
            Search(key.ToString, match)
            Return match
        End Get
        Set(ByVal value As FeedItem)
            Dim sFeedItem As FeedItem

            Me.Search(key.ToString, sFeedItem)
            ' The entry under key is removed before value is added. If value carries a different
            ' GUID, key no longer finds it afterwards.
            Me.Remove(sFeedItem)
            Me.Add(value)

        End Set
    End Property


    '################################################################################

    Public Overloads Function Search(ByVal key As String, Optional ByRef match As FeedItem = Nothing) As Boolean
        Dim sO As FeedItem

        mSearchCancelled = False
        For Each sO In Me
            ' The flag is cleared as each search starts, so CancelSearch (from a Progress handler)
            ' stops only the search under way, which then reports no match. Nested collections
            ' check their own flag.
            If Me.SearchCancelled = True Then
                Exit For
            End If

            ' Raised once for each item visited, not once for each match.
            RaiseEvent Progress(mSearchMaxRows)

            ' Both sides are lowercased, and Option Compare Text already makes = ignore case. The
            ' walk is depth-first, so an item's children are searched before its next sibling and
            ' the first match wins.
            If sO.GUID.ToString.ToLower = key.ToLower Then
                match = sO
                Return True
            ElseIf IsNothing(sO.Children) = False Then
                If sO.Children.Search(key, match) = True Then Return True
            End If
        Next

        Return False
    End Function


    '################################################################################

    Public Overloads Function SearchURL(ByVal key As String, Optional ByRef match As FeedItem = Nothing) As Boolean
        Dim sO As FeedItem

        mSearchCancelled = False
        For Each sO In Me
            If Me.SearchCancelled = True Then
                Exit For
            End If

            RaiseEvent Progress(mSearchMaxRows)

            ' Only RSS items are compared. Children are searched only under entries that are not
            ' RSS items.
            If TypeOf sO Is RSSItem Then
                ' Under Option Compare Text, = ignores case, so lowercasing the key alone does not
                ' change the result.
                If CType(sO, RSSItem).URL = key.ToLower Then
                    match = sO
                    Return True
                End If
            ElseIf IsNothing(sO.Children) = False Then
                If sO.Children.SearchURL(key, match) = True Then Return True
            End If
        Next
        Return False
    End Function


    '################################################################################

    Public Overloads Function SearchRSS(Optional ByVal HostSite As String = "", _
              Optional ByVal ServerPath As String = "", Optional ByVal RSSSaveAs As String = "", _
              Optional ByVal RSSFileName As String = "", Optional ByVal RSSURL As String = "", _
              Optional ByRef match As RSSItems = Nothing) As Boolean

        With Me
            Dim sFeedItem As FeedItem

            For Each sFeedItem In Me
                If TypeOf sFeedItem Is RSSItem Then
                    With CType(sFeedItem, RSSItem)
                        If CheckValue(.HostSite, HostSite) AndAlso _
                          CheckValue(.ServerPath, ServerPath) AndAlso _
                          CheckValue(.RSSSaveAs, RSSSaveAs) AndAlso _
                          CheckValue(.RSSFileName, RSSFileName) AndAlso _
                          CheckValue(.RSSURL, RSSURL) Then
                            ' Matches are gathered only when the caller passes a collection. With
                            ' none, the result stays False even when entries pass every filter.
                            If IsNothing(match) = False Then
                                match.Add(sFeedItem)
                                SearchRSS = True
                            End If
                        End If
                    End With
                End If
                ' Unlike SearchURL, the children of every entry are searched, RSS items included.
                ' Results from all levels go into the same match collection.
                If IsNothing(sFeedItem.Children) = False Then
                    ' True is returned if any level added at least one match.
                    If sFeedItem.Children.SearchRSS(HostSite, ServerPath, RSSSaveAs, RSSFileName, RSSURL, match) = True Then
                        SearchRSS = True
                    End If
                End If
            Next
        End With
    End Function


    '################################################################################


    '################################################################################

    ''' <summary>
    ''' Every RSS item of this collection and of the folders below it, gathered into a new T.
    ''' </summary>
    Public Overloads Function Search(Of T As {New, IList})() As T
        Dim found As New T
        For Each sO As FeedItem In Me
            If TypeOf sO Is RSSItem Then found.Add(sO)
            If IsNothing(sO.Children) = False Then
                For Each child As Object In sO.Children.Search(Of T)()
                    found.Add(child)
                Next
            End If
        Next
        Return found
    End Function

    ''' <summary>
    ''' True when the filter is empty or equals the value (ignoring case under Option Compare Text).
    ''' </summary>
    Private Shared Function CheckValue(ByVal value As String, ByVal filter As String) As Boolean
        Return filter = "" OrElse value = filter
    End Function

    Public Sub MarkReadRSS(ByVal HostSite As String)
        Dim RSSItems As RSSItems
        Dim i As Integer

        RSSItems = Me.Search(Of RSSItems)
        For i = 0 To RSSItems.Count - 1
            ' An empty HostSite marks every RSS item. Otherwise the host must match, ignoring case
            ' under Option Compare Text.
            If HostSite = "" OrElse RSSItems(i).HostSite = HostSite Then
                ' Marking read sets Saved, and MarkUnReadRSS clears it.
                RSSItems(i).Saved = True
            End If
        Next

    End Sub

    Public Sub MarkUnReadRSS(ByVal HostSite As String)
        Dim RSSItems As RSSItems
        Dim i As Integer

        RSSItems = Me.Search(Of RSSItems)
        For i = 0 To RSSItems.Count - 1
            If HostSite = "" OrElse RSSItems(i).HostSite = HostSite Then
                RSSItems(i).Saved = False
            End If
        Next

    End Sub

    Public Overloads Function Remove(ByVal key As Guid) As Boolean
        Dim sFeedItem As FeedItem

        Me.Search(key.ToString, sFeedItem)
        Return Me.Remove(sFeedItem)
    End Function


    '################################################################################

    Public Sub ResetGUID(Optional ByVal MaintainLinks As Boolean = True)
        Dim sFeedItem As FeedItem

        For Each sFeedItem In Me
            ' Only this collection's top-level items are called here, and MaintainLinks is passed
            ' through unchanged.
            sFeedItem.ResetGUID(MaintainLinks)
        Next
    End Sub


    '################################################################################
    '# GetCollection
    '################################################################################

    Public Function GetCollection(Optional ByVal nLoop As Boolean = True) As FeedItems
        ' No folder means the walk starts at this collection's top level.
        Return GetCollection(CType(Nothing, FeedFolder), nLoop)
    End Function

    Public Function GetCollection(ByVal folder As FeedFolder, Optional ByVal nLoop As Boolean = True) As FeedItems
        Dim sFeedItem As FeedItems

        sFeedItem = New FeedItems
        GetCollection(folder, sFeedItem, nLoop)
        Return sFeedItem
    End Function

    Public Function GetCollection(ByVal folder As Guid, Optional ByVal nLoop As Boolean = True) As FeedItems
        Dim sFeedItem As FeedItem
        Dim sFeedItems As FeedItems

        Me.Search(folder.ToString, sFeedItem)
        If TypeOf sFeedItem Is FeedFolder Then
            sFeedItems = New FeedItems
            GetCollection(CType(sFeedItem, FeedFolder), sFeedItems, nLoop)
            Return sFeedItems
        Else
            ' Nothing is returned both when no item has the key and when the item found is not a
            ' folder.
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Only folders are collected, and items that are not folders are not descended into. A folder
    ''' is listed before its descendants. With AllDescendantFolders False, only direct child folders
    ''' are listed.
    ''' </summary>
    Private Sub GetCollection(ByVal parentfolder As FeedFolder, ByVal findFolders As FeedItems, _
         Optional ByVal AllDescendantFolders As Boolean = True)
        Dim sFeedItem As FeedItem
        Dim sChildren As FeedItems

        If parentfolder Is Nothing Then
            sChildren = Me
        Else
            sChildren = parentfolder.Children
        End If

        For Each sFeedItem In sChildren
            If TypeOf sFeedItem Is FeedFolder Then
                ' This goes through the GUID-checked Add, so a folder reached twice is collected
                ' once.
                findFolders.Add(sFeedItem)
                If AllDescendantFolders = True Then
                    GetCollection(CType(sFeedItem, FeedFolder), findFolders, AllDescendantFolders)
                End If
            End If
        Next
    End Sub


End Class

#End Region


#Region " FeedItem "

<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class FeedItem
    Inherits FeedItemBase


    Private mTitle As String
    Private mDescription As String
    Private mCreatedDate As DateTime
    Private mModifiedDate As DateTime
    Private mParent As FeedItem

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(FeedItem))
    End Sub


    <System.ComponentModel.DisplayName("Name"), _
      System.ComponentModel.Category("Feed Item"), _
      System.ComponentModel.Description("The Name of the Feed Item.")> _
    Public Property Name() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    <System.ComponentModel.DisplayName("Description"), _
      System.ComponentModel.Category("Feed Item"), _
      System.ComponentModel.Description("The Description of the Feed Item.")> _
    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal Value As String)
            mDescription = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(False)> _
    Public Property Parent() As FeedItem
        Get
            Return mParent
        End Get
        Set(ByVal Value As FeedItem)
            mParent = Value
        End Set
    End Property

    <System.ComponentModel.Description("The GUID (Global Unique Identifier) for the Feed Item"), _
      System.ComponentModel.ReadOnly(True), _
      System.ComponentModel.Category("Feed Item"), _
      System.ComponentModel.Browsable(True), _
      System.ComponentModel.DisplayName("GUID")> _
    Public Overrides Property GUID() As String
        Get
            Return MyBase.GUID
        End Get
        Set(ByVal Value As String)
            MyBase.GUID = Value
        End Set
    End Property

    <System.ComponentModel.DisplayName("Created By"), _
      System.ComponentModel.ReadOnly(True), _
      System.ComponentModel.Category("Feed User"), _
      System.ComponentModel.Description("The Creator of the Feed Item.")> _
    Public Property CreatedBy() As String
        Get
            ' An empty string is the default when no creator has been stored.
            Return GetConfigData("CreatedBy", "", "")
        End Get
        Set(ByVal Value As String)
            SetConfigData("CreatedBy", Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Created Date"), _
      System.ComponentModel.ReadOnly(True), _
      System.ComponentModel.Category("Feed User"), _
      System.ComponentModel.Description("The Created Date of the Feed Item.")> _
    Public Property CreatedDate() As DateTime
        Get
            ' The field is passed as the fallback, and the setter writes both the field and config
            ' data so the two stay in step.
            Return GetConfigData(Of DateTime)("CreatedDate", "", mCreatedDate)
        End Get
        Set(ByVal Value As DateTime)
            mCreatedDate = Value
            SetConfigData("CreatedDate", Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Modified By"), _
      System.ComponentModel.ReadOnly(True), _
      System.ComponentModel.Category("Feed User"), _
      System.ComponentModel.Description("The Modifier of the Feed Item.")> _
    Public Property ModifiedBy() As String
        Get
            Return GetConfigData("ModifiedBy", "", "")
        End Get
        Set(ByVal Value As String)
            SetConfigData("ModifiedBy", Value)
        End Set
    End Property

    <System.ComponentModel.DisplayName("Modified Date"), _
      System.ComponentModel.ReadOnly(True), _
      System.ComponentModel.Category("Feed User"), _
      System.ComponentModel.Description("The Modified Date of the Feed Item.")> _
    Public Property ModifiedDate() As DateTime
        Get
            Return GetConfigData(Of DateTime)("ModifiedDate", "", mModifiedDate)
        End Get
        Set(ByVal Value As DateTime)
            mModifiedDate = Value
            SetConfigData("ModifiedDate", Value)
        End Set
    End Property


    Public Function IsValid() As Boolean
        Return False
    End Function


End Class

#End Region


#Region " FeedItemBase "

<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class FeedItemBase
    Inherits FeedBase

    Private m_GUID As String

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(FeedItemBase))
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Overridable Property GUID() As String
        Get
            Return m_GUID
        End Get
        Set(ByVal Value As String)
            m_GUID = Value
        End Set
    End Property


End Class

#End Region


#Region " Folder "

<Serializable(), System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
Public Class FeedFolder
    Inherits FeedItem

    Private mFeedItems As FeedItems

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(FeedFolder))
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub mFeedItems_Changed(ByVal sender As IEngineCollectionBase, ByVal e As CollectionChangedEventArgs)
        If e Is Nothing = False Then
            ' Keeps Parent pointing at the folder that holds the item named in the change.
            e.FeedItem.Parent = Me
        End If
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property FeedItems() As FeedItems
        Get
            Return mFeedItems
        End Get
        Set(ByVal Value As FeedItems)
            mFeedItems = Value
        End Set
    End Property

    Public Overridable Sub Clear()
        mFeedItems.Clear()
    End Sub

    Public Function HasChildren() As Boolean
        Return (mFeedItems IsNot Nothing AndAlso mFeedItems.Count > 0)
    End Function

    Public Function GetCollection() As FeedItems

    End Function

End Class

#End Region

End Namespace
