' Models the entries of a password vault as a tree of objects that a PropertyGrid can edit and
' that can be saved by XML or binary serialization. DataPasswordBase carries the fields every
' entry shares. DataPassword adds credentials, and DataPasswordFolder adds a DataPasswordItems
' collection. LoadFolderItems finds a folder's contents by walking the collection it is called on
' and matching each entry's Parent by reference; it does not read the folder's own Items. Password
' and Phrase stay plain in memory and reach XML only through PasswordString and PhraseString,
' which encrypt on read and decrypt when the serializer sets them on load.
Imports MIROVAN.UtilityLibrary

Namespace PasswordVault

#Region " DataPassword "

    ''' <summary>
    ''' An entry holding login credentials. The System.ComponentModel attributes on its properties
    ''' decide how a PropertyGrid groups, labels and edits them, and Serializable allows the object
    ''' to take part in binary serialization.
    ''' </summary>
    <Serializable()> _
    Public Class DataPassword
        Inherits DataPasswordBase

        Private _userLogin As String
        ''' <summary>
        ''' Holds plain text while loaded, and only PasswordString turns it into the encrypted form,
        ''' so any code reading _password directly sees the unencrypted value.
        ''' </summary>
        Private _password As String
        Private _phrase As String
        ''' <summary>
        ''' Stored as a bit combination of CharPolicies; a new instance starts at 0, which is the
        ''' All member.
        ''' </summary>
        Private _charPolicy As DataPassword.CharPolicies
        Private _email As String
        Private _websiteURL As String

        '--------------------------------------------------------------------------
        ' The Character Policies for the Data Password.
        '--------------------------------------------------------------------------
        <Flags()> _
        Public Enum CharPolicies As Integer
            ''' <summary>
            ''' Every named value except All is a single bit, so policies combine with Or; for
            ''' example, Letters Or Numbers Or Special gives 1 + 2 + 8 = 11. All is 0, the value
            ''' with no bits set, so testing it with And always yields 0, and it has to be checked
            ''' by equality.
            ''' </summary>
            All = 0
            Letters = 1
            Numbers = 2
            Mixed_Case = 4
            Special = 8
        End Enum

        '--------------------------------------------------------------------------
        ' The User Login for the Location.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.Description("The User Login for the Location.")> _
        <System.ComponentModel.DisplayName("User Login")> _
        Public Property UserLogin() As String
            Get
                Return _userLogin
            End Get
            Set(ByVal Value As String)
                _userLogin = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Data Password String.
        '--------------------------------------------------------------------------
        <System.ComponentModel.DisplayName("Password")> _
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.Description("The Data Password String.")> _
        <System.Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.PasswordPropertyText(True)> _
        Public Property Password() As String
            Get
                Return _password
            End Get
            Set(ByVal Value As String)
                _password = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Data Password Character Policy.
        '--------------------------------------------------------------------------
        <System.ComponentModel.DisplayName("Character Policy")> _
        <System.ComponentModel.Description("The Data Password Character Policy.")> _
        <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property CharPolicy() As DataPassword.CharPolicies
            Get
                Return _charPolicy
            End Get
            Set(ByVal Value As DataPassword.CharPolicies)
                ' RefreshProperties.All makes a PropertyGrid re-read every property after this
                ' value changes, so the grid redraws from the new flag combination.
                _charPolicy = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Data Password optional Phrase String.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.DisplayName("Phrase")> _
        <System.Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.Description("The Data Password optional Phrase String.")> _
        Public Property Phrase() As String
            Get
                Return _phrase
            End Get
            Set(ByVal Value As String)
                _phrase = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Password and Phrase as saved: Password and Phrase are XmlIgnore, so the
        ' XML file holds only these encrypted forms, read back into them on load.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Browsable(False)> _
        Public Property PasswordString() As String
            Get
                ' Runs on every read, including each one the XML serializer makes while saving,
                ' and leaves _password itself unchanged.
                Return Global.MIROVAN.DataURIHelper.DataURIEncryption.EncryptData(_password)
            End Get
            Set(ByVal Value As String)
                ' The serializer calls this on load with the saved cipher text; any string
                ' assigned here is treated as cipher text and passed through DecryptData, so plain
                ' passwords must go through Password instead.
                _password = Global.MIROVAN.DataURIHelper.DataURIEncryption.DecryptData(Value)
            End Set
        End Property

        ''' <summary>
        ''' Applies the same round trip as PasswordString to the phrase, encrypting on read and
        ''' decrypting on write; Browsable(False) keeps both encrypted forms off the grid.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Property PhraseString() As String
            Get
                Return Global.MIROVAN.DataURIHelper.DataURIEncryption.EncryptData(_phrase)
            End Get
            Set(ByVal Value As String)
                _phrase = Global.MIROVAN.DataURIHelper.DataURIEncryption.DecryptData(Value)
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The EMail for the Password Location.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Description("The EMail for the Password Location.")> _
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.DisplayName("EMail")> _
        Public Property EMail() As String
            Get
                Return _email
            End Get
            Set(ByVal Value As String)
                _email = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Website URL for the Password Location.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Credentials")> _
        <System.ComponentModel.Description("The Website URL for the Password Location.")> _
        <System.ComponentModel.DisplayName("Website URL")> _
        Public Property WebsiteURL() As String
            Get
                Return _websiteURL
            End Get
            Set(ByVal Value As String)
                _websiteURL = Value
            End Set
        End Property

    End Class

#End Region

#Region " DataPasswordBase "

    ''' <summary>
    ''' Holds the fields shared by every vault entry. The XmlInclude attributes let XmlSerializer
    ''' write and read DataPassword and DataPasswordFolder objects wherever DataPasswordBase is the
    ''' declared type, as in DataPasswordItems; without them, serializing a derived instance through
    ''' the base type fails.
    ''' </summary>
    <Serializable()> _
    <System.Xml.Serialization.XmlInclude(GetType(DataPassword))> _
    <System.Xml.Serialization.XmlInclude(GetType(DataPasswordFolder))> _
    Public Class DataPasswordBase
        Inherits EngineClassBase

        Private _name As String
        Private _description As String
        Private _reference As String
        Private _notes As String
        ''' <summary>
        ''' Stored as text. DataPasswordItems.Search compares it with Guid.ToString() output, the
        ''' hyphenated form without braces, so a value written in another layout, such as one
        ''' wrapped in braces, does not match.
        ''' </summary>
        Private _guid As String
        Private _createdBy As String
        Private _modifiedBy As String
        ''' <summary>
        ''' DateTime is a value type, so an entry that was never given a date holds
        ''' DateTime.MinValue rather than Nothing.
        ''' </summary>
        Private _createdDate As DateTime
        Private _modifiedDate As DateTime
        ''' <summary>
        ''' Back reference to the containing folder. LoadFolderItems compares it with Is, so it must
        ''' point to the very same folder object, not an equal copy.
        ''' </summary>
        Private _parent As DataPasswordBase

        '--------------------------------------------------------------------------
        ' The Parent object of the Data Password Item.
        '--------------------------------------------------------------------------
        <System.Xml.Serialization.XmlIgnore()> _
        <System.ComponentModel.Browsable(False)> _
        Public Property Parent() As DataPasswordBase
            Get
                ' XmlIgnore keeps this back reference out of the XML, because following it would
                ' loop from child to parent and back, which XmlSerializer cannot handle. After an
                ' XML load it stays Nothing until code sets it again.
                Return _parent
            End Get
            Set(ByVal Value As DataPasswordBase)
                _parent = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Data Password Item Name.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.DisplayName("Name")> _
        <System.ComponentModel.Description("The Data Password Item Name.")> _
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Description for the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.DisplayName("Description")> _
        <System.ComponentModel.Description("The Description for the Data Password Item.")> _
        Public Property Description() As String
            Get
                Return _description
            End Get
            Set(ByVal Value As String)
                _description = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Reference for the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.Description("The Reference for the Data Password Item.")> _
        Public Property Reference() As String
            Get
                Return _reference
            End Get
            Set(ByVal Value As String)
                _reference = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Data Password Item Notes.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Editor(GetType(MIROVAN.UtilityLibrary.MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        <System.ComponentModel.DisplayName("Notes")> _
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.Description("The Data Password Item Notes.")> _
        Public Property Notes() As String
            Get
                Return _notes
            End Get
            Set(ByVal Value As String)
                _notes = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The GUID (Global Unique Identifier) for the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Description("The GUID (Global Unique Identifier) for the Data Password Item.")> _
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.DisplayName("GUID")> _
        Public Property GUID() As String
            Get
                Return _guid
            End Get
            Set(ByVal Value As String)
                ' ReadOnly(True) only stops editing in a PropertyGrid. The setter stays public,
                ' and both ResetGUID and the XML serializer assign through it.
                _guid = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Creator of the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.DisplayName("Created By")> _
        <System.ComponentModel.Description("The Creator of the Data Password Item.")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Category("Security Details")> _
        Public Property CreatedBy() As String
            Get
                Return _createdBy
            End Get
            Set(ByVal Value As String)
                _createdBy = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Created Date of the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.DisplayName("Created Date")> _
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.Description("The Created Date of the Data Password Item.")> _
        <System.ComponentModel.ReadOnly(True)> _
        Public Property CreatedDate() As DateTime
            Get
                Return _createdDate
            End Get
            Set(ByVal Value As DateTime)
                _createdDate = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Modifier of the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.Category("Security Details")> _
        <System.ComponentModel.Description("The Modifier of the Data Password Item.")> _
        <System.ComponentModel.DisplayName("Modified By")> _
        Public Property ModifiedBy() As String
            Get
                Return _modifiedBy
            End Get
            Set(ByVal Value As String)
                _modifiedBy = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' The Modified Date of the Data Password Item.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Description("The Modified Date of the Data Password Item.")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.DisplayName("Modified Date")> _
        <System.ComponentModel.Category("Security Details")> _
        Public Property ModifiedDate() As DateTime
            Get
                Return _modifiedDate
            End Get
            Set(ByVal Value As DateTime)
                _modifiedDate = Value
            End Set
        End Property

    End Class

#End Region

#Region " DataPasswordFolder "

    ''' <summary>
    ''' A folder entry that shares every DataPasswordBase field and adds Items, which is Nothing
    ''' until a collection is assigned.
    ''' </summary>
    <Serializable()> _
    Public Class DataPasswordFolder
        Inherits DataPasswordBase

        Private _items As DataPasswordItems

        '--------------------------------------------------------------------------
        ' The Data Password Collection object.
        '--------------------------------------------------------------------------
        <System.ComponentModel.Browsable(False)> _
        Public Property Items() As DataPasswordItems
            Get
                Return _items
            End Get
            Set(ByVal Value As DataPasswordItems)
                _items = Value
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' Checks if this DataPasswordFolder object contains any child items.
        '--------------------------------------------------------------------------
        Public Function HasChildren() As Boolean
            ' This is True only when a collection object is assigned and it holds at least one
            ' item.
            Return (_items IsNot Nothing AndAlso _items.Count > 0)
        End Function

    End Class

#End Region

#Region " DataPasswordItems "

    ''' <summary>
    ''' A collection of vault entries looked up by GUID text. Each lookup scans the list in order,
    ''' so its cost grows linearly with the number of entries, and a folder's contents are gathered
    ''' by matching Parent rather than by descending into folders.
    ''' </summary>
    <Serializable()> _
    Public Class DataPasswordItems
        Inherits EngineCollectionBase(Of DataPasswordBase)

        ''' <summary>
        ''' NonSerialized keeps the lock out of binary serialization, so after such a load this
        ''' field is Nothing.
        ''' </summary>
        <NonSerialized()> _
        Private _syncHelper As ReaderWriterSync

        ''' <summary>
        ''' The reader/writer lock that guards walks over the collection.
        ''' </summary>
        Private ReadOnly Property SyncHelper As ReaderWriterSync
            Get
                ' Lazy creation also covers instances built by binary deserialization, which runs
                ' neither constructors nor field initializers and so leaves the field empty.
                If _syncHelper Is Nothing Then _syncHelper = New ReaderWriterSync()
                Return _syncHelper
            End Get
        End Property

        ''' <summary>
        ''' A reader/writer lock whose read lock is held until the returned object is disposed.
        ''' </summary>
        Private NotInheritable Class ReaderWriterSync
            ''' <summary>
            ''' SupportsRecursion lets a thread that already holds the read lock enter it again, so
            ''' nested reads on one thread do not throw LockRecursionException.
            ''' </summary>
            Private ReadOnly _lock As New Threading.ReaderWriterLockSlim(Threading.LockRecursionPolicy.SupportsRecursion)

            ''' <summary>
            ''' Enters the read lock before returning, so the caller must dispose the result,
            ''' normally through Using, or the calling thread keeps holding the lock.
            ''' </summary>
            Public Function AcquireReaderLock() As IDisposable
                _lock.EnterReadLock()
                Return New Releaser(_lock)
            End Function

            ''' <summary>
            ''' Pairs exactly one ExitReadLock with the first Dispose call on the object.
            ''' </summary>
            Private NotInheritable Class Releaser
                Implements IDisposable
                Private _lock As Threading.ReaderWriterLockSlim
                Public Sub New(ByVal heldLock As Threading.ReaderWriterLockSlim)
                    _lock = heldLock
                End Sub
                Public Sub Dispose() Implements IDisposable.Dispose
                    ' Clearing _lock after the first exit turns any later Dispose into a no-op. A
                    ' second ExitReadLock would release a hold this object never took, or throw
                    ' SynchronizationLockException when the thread holds none.
                    If _lock Is Nothing Then Return
                    _lock.ExitReadLock()
                    _lock = Nothing
                End Sub
            End Class
        End Class

        '--------------------------------------------------------------------------
        ' Adds a new DataPasswordBase object to the Collection.
        '--------------------------------------------------------------------------
        Public Function Add(ByVal item As DataPasswordBase) As DataPasswordBase
            ' Returns the argument, so a caller can add an entry and keep using it in one
            ' expression.
            MyBase.Add(item)
            Return item
        End Function

        '--------------------------------------------------------------------------
        ' Removes an object from the Collection by it's Guid.
        '--------------------------------------------------------------------------
        Public Function Remove(ByVal GUID As Guid) As Boolean
            Dim FoundObject As DataPasswordBase = Nothing
            ' Removes only the entry Search finds first in list order. A False result means
            ' nothing matched and the list is left as it was.
            If Search(GUID.ToString(), FoundObject) Then
                MyBase.Remove(FoundObject)
                Return True
            End If
            Return False
        End Function

        '--------------------------------------------------------------------------
        ' A publicly accessible method for returning an Item by it's Key value.
        '--------------------------------------------------------------------------
        Default Public Overridable Shadows Property Item(ByVal GUID As Guid) As DataPasswordBase
            Get
                ' Returns Nothing rather than throwing when no entry's GUID text matches.
                Dim FoundObject As DataPasswordBase = Nothing
                If Search(GUID.ToString(), FoundObject) Then
                    Return FoundObject
                End If

                Return Nothing
            End Get
            Set(ByVal value As DataPasswordBase)
                ' The setter covers three cases. On a match, a non-Nothing value replaces the
                ' entry in the same slot and Nothing removes it. With no match, a non-Nothing
                ' value is appended, so vault(g) = Nothing for an unknown g changes nothing. The
                ' new value's own GUID is not compared with g, so after a replacement the slot may
                ' no longer be found under g.
                Dim FoundObject As DataPasswordBase = Nothing
                If Search(GUID.ToString(), FoundObject) Then
                    ' IndexOf gives the slot of the matched object, so a replacement keeps the
                    ' original position in the list.
                    Dim FoundIndex As Integer = MyBase.IndexOf(FoundObject)
                    If value Is Nothing Then
                        MyBase.RemoveAt(FoundIndex)
                    Else
                        MyBase.Item(FoundIndex) = value
                    End If
                ElseIf value IsNot Nothing Then
                    MyBase.Add(value)
                End If
            End Set
        End Property

        '--------------------------------------------------------------------------
        ' Searches the Collection for the GUID specified.
        '--------------------------------------------------------------------------
        Public Function Search(ByVal GUID As String, Optional ByRef findObject As DataPasswordBase = Nothing) As Boolean
            ' A Nothing or empty GUID never matches, even against an entry whose GUID is also
            ' empty, so entries without a GUID cannot be found through Search, Remove or Item.
            If GUID IsNot Nothing AndAlso GUID.Length > 0 Then
                ' Scans in list order and stops at the first hit, skipping Nothing slots. When
                ' GUIDs are duplicated, the later entries cannot be reached by GUID.
                For Each item As DataPasswordBase In MyBase.List
                    If item IsNot Nothing AndAlso item.GUID = GUID Then
                        findObject = item
                        Return True
                    End If
                Next
            End If

            ' On a miss, findObject is reset to Nothing, so a value the caller passed in never
            ' survives a failed search.
            findObject = Nothing
            Return False
        End Function

        '--------------------------------------------------------------------------
        ' Resets all GUID's in the Collection.
        '--------------------------------------------------------------------------
        Public Sub ResetGUID(Optional ByVal IncludeSubFolders As Boolean = True)
            ' Gives each non-Nothing entry in this list a fresh GUID, written in the same
            ' Guid.ToString() layout that Search expects. Any GUID saved before this call stops
            ' matching afterward.
            For Each item As DataPasswordBase In MyBase.List
                If item IsNot Nothing Then item.GUID = Guid.NewGuid().ToString()
            Next
        End Sub

        '--------------------------------------------------------------------------
        ' Returns the list of Items only.
        '--------------------------------------------------------------------------
        Public Function GetCollection(Optional ByVal IncludeSubFolders As Boolean = True) As DataPasswordItems
            ' Builds a separate collection with every entry in this list that is not a folder, in
            ' list order. TypeOf Nothing Is DataPasswordFolder is False, so Nothing slots are
            ' carried over. The read lock is held only while this list is walked.
            Dim ReturnCollection As New DataPasswordItems()
            Using SyncHelper.AcquireReaderLock
                For Each item As DataPasswordBase In MyBase.List
                    If Not TypeOf item Is DataPasswordFolder Then
                        ReturnCollection.Add(item)
                    End If
                Next
            End Using
            Return ReturnCollection
        End Function

        '--------------------------------------------------------------------------
        ' Returns the list of Items that are children of the Folder object.
        '--------------------------------------------------------------------------
        Public Function GetCollection(ByVal FolderItem As DataPasswordFolder, Optional ByVal IncludeSubFolders As Boolean = True) As DataPasswordItems
            ' Holds the read lock around LoadFolderItems. A Nothing FolderItem selects the entries
            ' whose Parent is Nothing, which are the top-level entries.
            Dim ReturnCollection As New DataPasswordItems()
            Using SyncHelper.AcquireReaderLock
                LoadFolderItems(FolderItem, ReturnCollection)
            End Using
            Return ReturnCollection
        End Function

        '--------------------------------------------------------------------------
        ' Returns the list of Items that are children of the Folder object.
        '--------------------------------------------------------------------------
        Public Function GetCollection(ByVal FolderGuid As Guid, Optional ByVal IncludeSubFolders As Boolean = True) As DataPasswordItems
            Dim ReturnCollection As New DataPasswordItems()

            Dim FoundObject As DataPasswordBase = Nothing
            ' Search runs before the lock is taken. If the GUID is unknown or names an entry that
            ' is not a folder, the result is an empty collection, never Nothing.
            If Search(FolderGuid.ToString(), FoundObject) AndAlso TypeOf FoundObject Is DataPasswordFolder Then
                Using SyncHelper.AcquireReaderLock
                    LoadFolderItems(DirectCast(FoundObject, DataPasswordFolder), ReturnCollection)
                End Using
            End If
            Return ReturnCollection
        End Function

        '--------------------------------------------------------------------------
        ' Loads items from one Folder into the SearchCollection.
        '--------------------------------------------------------------------------
        Private Sub LoadFolderItems(ByVal FolderItem As DataPasswordFolder, ByVal SearchCollection As DataPasswordItems, Optional ByVal IncludeSubFolders As Boolean = True)
            For Each item As DataPasswordBase In MyBase.List
                ' Folders are skipped, so sub-folders of FolderItem and everything under them
                ' never appear in the result.
                If Not TypeOf item Is DataPasswordFolder Then
                    ' AndAlso binds tighter than OrElse, so this reads as (FolderItem Is Nothing
                    ' AndAlso item.Parent Is Nothing) OrElse item.Parent Is FolderItem. With
                    ' FolderItem = F, an item whose Parent is F is added and one whose Parent is
                    ' Nothing is not; with FolderItem = Nothing, both halves select items whose
                    ' Parent is Nothing.
                    If FolderItem Is Nothing AndAlso item.Parent Is Nothing OrElse item.Parent Is FolderItem Then
                        SearchCollection.Add(item)
                    End If
                End If
            Next
        End Sub

    End Class

#End Region

End Namespace
