Option Compare Text

#Region " Imports "

Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Imports MIROVAN.DataURIHelper

#End Region

Namespace RSSFeedEngine

    ''' -----------------------------------------------------------------------------
    ''' Project	 : FeedItems
    ''' Class	 : FeedItem
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' The FeedItem Class
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <Serializable()>
    Public Class FeedItem

        Inherits FeedItemBase

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' The FeedItem Class Contructor
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Public Sub New()
            MyBase.New()
        End Sub

#Region " Declarations "

#Region " Constructor Parameters "

#End Region

#Region " Variables "

        Private _CreatedBy As String
        Private _ModifiedBy As String
        Private _CreatedDate As DateTime
        Private _ModifiedDate As DateTime

#End Region

        Private _Parent As FeedItem

#End Region

#Region " Properties "

        ''' <summary>
        ''' Kept out of XML and out of the grid. XmlSerializer would otherwise follow this link to
        ''' another FeedItem, and a link back to an ancestor forms a cycle it cannot write.
        ''' </summary>
        <Browsable(False), XmlIgnore()> _
        Public Overloads Property Parent() As FeedItem
            Get
            End Get
            Set(ByVal value As FeedItem)
            End Set
        End Property

        ''' <summary>
        ''' Overrides FeedItemBase.GUID. Browsable(True) here replaces the base class's
        ''' Browsable(False), so the value shows in the grid for FeedItem and its subclasses, but
        ''' cannot be edited there.
        ''' </summary>
        <Browsable(True), [ReadOnly](True), _
        Description("The GUID (Global Unique Identifier) for the Feed Item"), _
        Category("Feed Item"), DisplayName("GUID")> _
        Public Overrides Property GUID() As String
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' ReadOnly(True) only blocks editing in the property grid. The setter stays public because
        ''' XmlSerializer needs both accessors to save and restore the value.
        ''' </summary>
        <DisplayName("Created By"), [ReadOnly](True), _
        Description("The Creator of the Feed Item."), _
        Category("Feed User")> _
        Public Property CreatedBy() As String
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Read-only in the grid only, for the same reason as CreatedBy.
        ''' </summary>
        <[ReadOnly](True), _
        Description("The Created Date of the Feed Item."), _
        DisplayName("Created Date"), _
        Category("Feed User")> _
        Public Property CreatedDate() As DateTime
            Get
            End Get
            Set(ByVal value As DateTime)
            End Set
        End Property

        ''' <summary>
        ''' Read-only in the grid only, for the same reason as CreatedBy.
        ''' </summary>
        <Description("The Modifier of the Feed Item."), _
        DisplayName("Modified By"), _
        [ReadOnly](True), _
        Category("Feed User")> _
        Public Property ModifiedBy() As String
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Read-only in the grid only, for the same reason as CreatedBy.
        ''' </summary>
        <Category("Feed User"), _
        Description("The Modified Date of the Feed Item."), _
        [ReadOnly](True), _
        DisplayName("Modified Date")> _
        Public Property ModifiedDate() As DateTime
            Get
            End Get
            Set(ByVal value As DateTime)
            End Set
        End Property

#End Region

#Region " Public Methods "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Checks the Validity of the Feed Item
        ''' </summary>
        ''' <returns>Returns TRUE if the Feed Item is Valid.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Function IsValid() As Boolean

            ' Assigning to the function name sets its return value. Nothing later changes it, so
            ' IsValid always returns True.
            IsValid = True


        End Function

#End Region

    End Class


    ''' -----------------------------------------------------------------------------
    ''' Project	 : FeedItems
    ''' Class	 : FeedItemBase
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' The FeedItemBase Class for the FeedItem
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <Serializable()>
    Public Class FeedItemBase

        Inherits FeedBase

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''     The FeedItemBase Class Contructor
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Public Sub New()
            MyBase.New()

        End Sub


#Region " Declarations "

#Region " Declarations "

#Region " Properties "

#End Region

#Region " Variables "


#End Region

        ''' <summary>
        ''' Held as a String, while Item and Remove take a System.Guid, so matching needs one form
        ''' converted to the other.
        ''' </summary>
        Private _GUID As String

#End Region

#End Region

#Region " Properties "

        ''' <summary>
        ''' Overridable so that a subclass can re-declare it with its own attributes.
        ''' Browsable(False) hides it in the grid wherever the subclass does not re-declare it.
        ''' </summary>
        <Browsable(False)> _
        Public Overridable Property GUID() As String
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

    End Class

    ''' -----------------------------------------------------------------------------
    ''' Project	 : FeedItems
    ''' Class	 : FeedItems
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' The FeedItems Class
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <Serializable()>
    Public Class FeedItems

        Inherits EngineCollectionBase(Of FeedItem)

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' The FeedItems Class Constructor
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Public Sub New()
            MyBase.New()
        End Sub

#Region " Declarations "

#Region " Events "

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so raising Progress or SearchFound
        ''' needs no check for subscribers.
        ''' </summary>
        Public Event Progress(ByVal e As Integer)
        Public Event SearchFound(ByVal e As Integer, ByVal p As Integer)

#End Region

#Region " Constructor Parameters "

#End Region

#Region " Variables "

        Private _ProgressValue As Integer

#End Region

        Private _SearchCancelled As Boolean = False

#End Region

#Region " Properties "

        ''' <summary>
        ''' Run-time state that is never written to XML and is hidden from the grid.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property SearchCancelled() As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region " Public Methods "

        Public Sub OnProgress(ByVal e As Integer)
        End Sub

        Public Sub CancelSearch()
        End Sub

#Region " Find Methods "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Adds a Feed Item
        ''' </summary>
        ''' <param name="e">
        ''' A <see cref="FeedItem">FeedItem</see> object that contains the Feed Item
        ''' Information
        ''' </param>
        ''' <returns>
        ''' Returns the added FeedItem.
        ''' </returns>
        ''' <remarks>
        ''' </remarks>
        Public Function Add(ByVal e As FeedItem) As FeedItem

        End Function


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Retrieves the Feed from the Collection
        ''' </summary>
        ''' <param name="e">The GUID for the Feed as a Globally Unique Identifier.</param>
        ''' <value>The Feed Item Information to Update.</value>
        ''' <returns>Returns the feed information from the collection.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Overridable Shadows Property Item(ByVal e As Guid) As FeedItem
            Get
            End Get
            Set(ByVal value As FeedItem)
            End Set
        End Property


#Region " Id Related "

        ''' <summary>
        ''' Pass a variable for p to receive the matching entry. When p is omitted, only the Boolean
        ''' result reports the match. Under Option Compare Text, = treats "ABC" and "abc" as equal.
        ''' </summary>
        Public Function Search(ByVal e As String, _
            Optional ByRef p As FeedItem = Nothing) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' p works as in Search: pass a variable to receive the matching entry.
        ''' </summary>
        Public Function SearchURL(ByVal e As String, _
            Optional ByRef p As FeedItem = Nothing) As Boolean
            Return True
        End Function

#End Region

#Region " RSS Related "
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Searches for a GUID that matches the search criteria
        ''' </summary>
        ''' <param name="e">The GUID that is to be matched.</param>
        ''' <param name="p">The URL that is to be matched. {Default=""}</param>
        ''' <param name="s">The Title that is to be matched. {Default=""}</param>
        ''' <param name="x">The Channel Title that is to be matched. {Default=""}</param>
        ''' <param name="y">The Channel URL that is to be matched. {Default=""}</param>
        ''' <param name="as">Outputs all the RSSItems that have been found. {Default=Nothing}</param>
        ''' <returns>
        ''' Returns TRUE if GUID is found, otherwise, it returns FALSE.
        ''' </returns>
        ''' <remarks>
        ''' This method searches for a GUID that matches the search criteria.  You can specify
        ''' the Channel Title or the Channel Link and the Item Title or the Item Link to match
        ''' in the search criteria.
        ''' </remarks>
        Public Function SearchRSS(Optional ByVal e As String = "", _
            Optional ByVal p As String = "", Optional ByVal s As String = "", _
            Optional ByVal x As String = "", Optional ByVal y As String = "", _
            Optional ByRef [as] As RSSItems = Nothing) As Boolean
            Return True
        End Function

        Public Sub MarkReadRSS(ByVal e As String)
        End Sub

        Public Sub MarkUnReadRSS(ByVal e As String)
        End Sub

#End Region

#End Region

#Region " Remove Methods "

        ''' <summary>
        ''' Guid.ToString gives lowercase hyphenated text. Under Option Compare Text an = comparison
        ''' of strings in this file ignores case, so that text matches an uppercase GUID string.
        ''' </summary>
        Public Function Remove(ByVal e As Guid) As Boolean
            Return True
        End Function

#End Region

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Resets the GUIDs
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Public Sub ResetGUID(Optional ByVal e As Boolean = True)
        End Sub

#Region " Collection Methods "

        ''' <summary>
        ''' The three public overloads differ only in their first parameter: none, a FeedFolder, or
        ''' a Guid.
        ''' </summary>
        Public Function GetCollection(Optional ByVal e As Boolean = True) As FeedItems
        End Function

        Public Function GetCollection(ByVal e As FeedFolder, Optional ByVal p As Boolean = True) As FeedItems
        End Function

        Public Function GetCollection(ByVal e As Guid, Optional ByVal p As Boolean = True) As FeedItems
        End Function
#End Region

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' Overloads the public GetCollection(FeedFolder, Boolean) and differs from it only by the
        ''' FeedItems in the second position. A call whose second argument is a Boolean therefore
        ''' always binds to the public version.
        ''' </summary>
        Private Sub GetCollection(ByVal e As FeedFolder, ByVal p As FeedItems, _
            Optional ByVal s As Boolean = True)
        End Sub

#End Region

    End Class


    ''' -----------------------------------------------------------------------------
    ''' Project	 : FeedItems     
    ''' Class	 : FeedRSS
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Container for RSS Feeds
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    <Serializable()>
    Public Class FeedRSS

        Inherits FeedItem


        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor. Removing this one, or the ones
        ''' on FeedItem, FeedItemBase and FeedItems, stops these types from being deserialized.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub


#Region " Declarations "

#Region " HTML Output Options "

        ''' <summary>
        ''' HTML Output Options
        ''' </summary>
        <Flags()> Public Enum HTMLOutputOptions
            ''' <summary>
            ''' Show All Content
            ''' </summary>
            HTML_Output_All = 0
            ''' <summary>
            ''' Don't show header information
            ''' </summary>
            HTML_Output_NoChannelInfo = 1
            ''' <summary>
            ''' Don't show header image
            ''' </summary>
            HTML_Output_NoChannelImage = 2
            ''' <summary>
            ''' don't show item images
            ''' </summary>
            HTML_Output_NoItemImage = 4
            ''' <summary>
            ''' don't show item for all images
            ''' </summary>
            HTML_Output_NoImages = 8
        End Enum

#End Region

    
        Private _IsLoaded As Boolean = False

#Region " Update Options "

        ''' <summary>
        ''' Update Policy Enumeration
        ''' </summary>
        Public Enum FeedUpdatePolicy
            ''' <summary>
            ''' The Update Frequency is Determined by the Application's Frequency Setting
            ''' </summary>
            Store_Frequency = 0
            ''' <summary>
            ''' The Update Frequency is Determined by the Feed's Frequency Setting
            ''' </summary>
            Feed_Frequency = 1
        End Enum

#Region " Update Frequency Setting "

        ''' <summary>
        ''' Enumeration for Frequency Settings for Auto Update
        ''' </summary>
        Public Enum UpdateFrequencies
            ''' <summary>
            ''' These values are positions, not minutes: Every_5_Mins is 0 and Every_1_Hour is 5,
            ''' not 60. An interval has to be looked up from the member, never computed from its
            ''' number. Inserting a member shifts every later number and changes what stored numeric
            ''' values mean. XmlSerializer writes the member name, so renaming a member breaks XML
            ''' that is already saved.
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
            ''' Every_Month (21) is the highest value, so any loop or bound that stops at 21 must
            ''' move if members are added after it.
            ''' </summary>
            Every_Month = 21
        End Enum

#End Region

#End Region

#Region " Variables "

        ''' <summary>
        ''' Starts True, so a new feed counts as producing output until something clears it.
        ''' </summary>
        Private _IsOutput As Boolean = True
        Private _IsCancelled As Boolean
        Private _Builder As System.Text.StringBuilder
        Private _RSS As RSS

#Region " Feed Location "


        Private _CSSFile As String
        Private _URL As String
        Private _Website As String

#End Region

#Region " Security "

        Private _User As String
        Private _Password As String

#End Region


#Region " Display Formatting "

        ''' <summary>
        ''' Flags field that defaults to HTML_Output_All (0), meaning no flag is set. Options are
        ''' combined with Or, so NoChannelInfo Or NoItemImage is 1 Or 4 = 5. NoImages is its own bit
        ''' (8), not NoChannelImage Or NoItemImage (2 Or 4 = 6), so setting both image flags does
        ''' not equal NoImages. Because All is 0, HasFlag(HTML_Output_All) is True for every value,
        ''' so test for it with = 0.
        ''' </summary>
        Private _HTMLOutputOption As HTMLOutputOptions

#End Region

        ''' <summary>
        ''' XmlSerializer runs the constructor before reading elements. A feed whose saved XML lacks
        ''' this element therefore still starts with auto update on, and the update alert flag below
        ''' behaves the same way.
        ''' </summary>
        Private _EnableAutoUpdate As Boolean = True
        Private _EnableUpdateAlert As Boolean = True
        ''' <summary>
        ''' Defaults to Store_Frequency (0), so a feed follows the application's frequency until it
        ''' is set to Feed_Frequency.
        ''' </summary>
        Private _Update As FeedUpdatePolicy
        ''' <summary>
        ''' Left unset, this is Every_5_Mins (0), the shortest interval.
        ''' </summary>
        Private _UpdateFrequency As UpdateFrequencies

#End Region

#End Region

#Region " Properties "

        ''' <summary>
        ''' Because of WithEvents, handlers declared with Handles Downloader detach from the old
        ''' object and attach to the new one each time this field is assigned.
        ''' </summary>
        Private WithEvents Downloader As Downloader

        ''' <summary>
        ''' Run-time state that is never written to XML and is hidden from the grid.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property IsLoaded() As Boolean
            Get
                Return True
            End Get
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property IsOutput() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), XmlIgnore()> _
        Public ReadOnly Property HTMLContent() As String
            Get

            End Get
        End Property


        ''' <summary>
        ''' Excluded from the feed's XML, so a deserialized FeedRSS has this as Nothing until it is
        ''' set or loaded.
        ''' </summary>
        <XmlIgnore(), Browsable(False)> _
        Public Property RSS() As RSS
            Get

            End Get
            Set(ByVal value As RSS)

            End Set
        End Property

        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property HTMLPathName() As String
            Get

            End Get
        End Property

#Region " Feed Style "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Gets or sets the CSS File
        ''' </summary>
        ''' <value>Returns the CSS File Path and Name.</value>
        ''' <returns>Returns the CSS File Path and Name.</returns>
        ''' <remarks>
        ''' </remarks>
        <Editor(GetType(UIFilenameEditor), GetType(Drawing.Design.UITypeEditor)), _
        Category("Feed Style"), DisplayName("CSS File"), _
        Description("The File of the Custom CSS Style Sheet for the Feed HTML Output."), _
        FileDialogFilter("CSS files (*.css)|*.css|All files (*.*)|*.*")> _
        Public Property CSSFile() As String
            Get
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

#Region " Display Formatting "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Gets or Sets the Display Formatting Options.
        ''' </summary>
        ''' <value>
        ''' The Display Formatting Options for the current RSS.
        ''' </value>
        ''' <remarks>
        ''' The Display Formatting Options is set by the Engine Root.
        ''' The Display Formatting Options that is enabled are inherited
        ''' by all the feeds.
        ''' </remarks>
        <Category("Feed Style"), _
        Editor(GetType(FlagEnumUIEditor), GetType(Drawing.Design.UITypeEditor)), _
        Description("Gets or sets the HTML Output Option for Feed Content."), _
        DisplayName("Output Options")> _
        Public Property HTMLOutputOption() As HTMLOutputOptions
            Get

            End Get
            Set(ByVal value As HTMLOutputOptions)

            End Set
        End Property

#End Region

#Region " Security "

        <DisplayName("URL"), _
        Category("Feed Location"), _
        Description("The URL of the Feed RSS.")> _
        Public Property URL() As String
            Get

            End Get
            Set(ByVal value As String)
            End Set
        End Property


        <Category("Feed Security"), _
        DisplayName("User"), _
        Description("The User Name for accessing the Feed if authentication is required.")> _
        Public Property User() As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' PasswordPropertyText only masks the value as it is displayed in the property grid.
        ''' </summary>
        <PasswordPropertyText(True), _
        DisplayName("Password"), _
        Description("The Password for accessing the Feed if authentication is required."), _
        Category("Feed Security")> _
        Public Property Password() As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <Category("Feed Location"), _
        DisplayName("Website"), _
        Description("The Website for the Feed.")> _
        Public Property Website() As String
            Get

            End Get
            Set(ByVal value As String)

            End Set
        End Property

#End Region

#Region " Updates "

        <Description("Enables or disables the Auto Update for the Feed Item."), _
        Category("Feed Updates"), DisplayName("Auto Update")> _
        Public Property EnableAutoUpdate() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property


        <Description("The Enable Update Alert flag for the Feed Item."), _
        DisplayName("Update Alert"), _
        Category("Feed Updates")> _
        Public Property EnableUpdateAlert() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property


        <Category("Feed Updates"), DisplayName("Update Frequency"), _
        Description("The Update Frequency for the Feed Item.")> _
        Public Property UpdateFrequency() As UpdateFrequencies
            Get

            End Get
            Set(ByVal value As UpdateFrequencies)

            End Set
        End Property


        <Description("The Update Policy for the Feed Item."), _
        Category("Feed Updates"), DisplayName("Update Policy")> _
        Public Property UpdatePolicy() As FeedUpdatePolicy
            Get

            End Get
            Set(ByVal value As FeedUpdatePolicy)

            End Set
        End Property

        ''' <summary>
        ''' Marked XmlIgnore and also read-only, which XmlSerializer skips anyway. The value is
        ''' never saved and has to come from state at run time.
        ''' </summary>
        <Category("Feed Updates"), DisplayName("Last Update"), Description("The Timestamp of the Last Feed Update to a Local File."), XmlIgnore(), [ReadOnly](True)> _
        Public ReadOnly Property LastUpdate() As String
            Get

            End Get
        End Property

#End Region


#End Region

#Region " Public Methods "

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Gets the Name of the Feed
        ''' </summary>
        ''' <returns>The Name of the Feed</returns>
        ''' <remarks>
        ''' </remarks>
        Public Function GetName() As String


        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Gets the Channel Title of the feed.
        ''' </summary>
        ''' <returns>Returns the Channel Title.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Function GetChannelTitle() As String


        End Function

        Public Sub Initialize()

        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        End Sub

        Public Sub Cancel()


        End Sub

        Public Sub Clear()

        End Sub

        Public Function GetLocalPath() As String


        End Function

        Public Function GetLocalFileNameHTML() As String


        End Function

        Public Function GetLocalFileNameRSS() As String


        End Function

        Public Function GetLocalPathNameRSS() As String


        End Function

        Public Function GetLocalPathNameHTML() As String


        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Compares if the new up RSS file has an 
        ''' </summary>
        ''' <returns>The number of items with new dates.  returns-1 if there is still some exception.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Function GetChannelsNewItems() As Integer

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        '''     Loads the Feed from the Web
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' </remarks>
        Public Function LoadFromWeb(Optional ByVal e As Boolean = True) As Boolean

            Return True
        End Function


        Public Function LoadLocal(Optional ByVal e As String = "") As Boolean
            Return True
        End Function

        Public Function Load(Optional ByVal e As Boolean = False, Optional ByVal p As Boolean = True) As Boolean
            Return True
        End Function

        Public Function LoadXML(ByVal e As String) As Boolean
            Return True
        End Function

#Region " Merge - Related "
        'Merge

        Public Function Merge() As Boolean
            Return True
        End Function

        Public Function Merge(ByVal e As FeedRSS) As Boolean

            Return True
        End Function

#End Region

        Public Function SaveHTML() As Boolean
            Return True
        End Function

        'This is the main function to output the HTML Content
        Public Function SaveHTML(ByVal e As String) As Boolean

            Return True
        End Function

        Public Function GetHTML() As String

        End Function

        Private Sub Save_Http(ByVal e As String)
        End Sub

        Private Function Save_Ftp() As String

        End Function

        Private Function Save_SMB() As String

        End Function


        Public Sub SaveXML()

        End Sub

        Public Sub SaveXML(ByVal e As String, Optional ByVal p As String = "")

        End Sub

        Public Sub CreateLocalFolder()

        End Sub

        Public Function DeleteLocal() As Boolean
            Return True
        End Function

        Public Function GetLocalFileNameFromGUID(ByVal e As String) As String

        End Function

        Public Function GetLocalFileNameFromURL() As String

        End Function

        Public Function GetLocalFileNameFromURL(ByVal e As String) As String

        End Function

        Public Function GetLocalFileNameFromURL(ByVal e As String, ByVal p As String) As String

        End Function


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Checks if the URL is valid.
        ''' </summary>
        ''' <returns> Returns a boolean value. True if Valid.</returns>
        ''' <remarks>
        ''' </remarks>
        Public Function IsValidURL() As Boolean
            Return True
        End Function

#End Region

    End Class


End Namespace
