Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Design

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataURIHelper


''' <summary>
''' This Class handles a Data Asset Store Connection Object.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
<LicenseProvider(GetType(AppLicenseProvider)), _
XmlRoot("DataStoreConnection"), XmlType(TypeName:="DataStoreConnection")> _
Public Class DataStoreConnection
    Inherits DataConnection

    Shared Sub New()
        ' The shared constructor runs once per application domain, before the first instance
        ' is created or any shared member is used, and that includes the first time
        ' XmlSerializer touches the type. If LicenseManager.Validate throws a
        ' LicenseException, the type initializer fails, and every later use of the class in
        ' that domain throws TypeInitializationException.
        LicenseManager.Validate(GetType(DataStoreConnection))
    End Sub

#Region " DataStore Events "

    ''' <summary>
    ''' This Delegate for the Store Updated Event Handler.
    ''' </summary>
    ''' <param name="e">A DataStoreConnection object as the Event Argument.</param>
    ''' <remarks></remarks>
    Public Shared Event StoreUpdated(ByVal e As DataStoreConnection)

    ''' <summary>
    ''' This method sends the Update event to the New Data Store Form
    ''' to refresh the Data information.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Shared Sub OnStoreUpdated(ByVal e As DataStoreConnection)
        ' StoreUpdated is a shared event, so every handler sees changes from every
        ' DataStoreConnection instance. Each handler stays referenced until it is removed with
        ' RemoveHandler. If no handler is attached, RaiseEvent does nothing.
        RaiseEvent StoreUpdated(e)
    End Sub

#End Region

#Region " DataStore Properties "

    ''' <summary>
    ''' ReadOnly(True) only stops editing in the property grid. Code and XmlSerializer can still
    ''' set GUID through the public setter, which is how a loaded value is restored.
    ''' </summary>
    Private _GUID As String

    ''' <summary>
    ''' This property gets or sets the Data Asset Store GUID.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <[ReadOnly](True)> _
    <Description("The Data Asset Store GUID.")> _
    <DisplayName("GUID")> _
    Public Property GUID() As String
        Get
            Return Me._GUID
        End Get
        Set(ByVal Value As String)
            Me._GUID = Value

        End Set
    End Property

    ''' <summary>
    ''' This Property gets or sets if the Data Asset Store is Active or Inactive.
    ''' </summary>
    ''' <value></value>
    ''' <returns>
    ''' Boolean (True or False)
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <[ReadOnly](True)> _
    <Description("The Data Asset Store is Active.")> _
    <DisplayName("Active")> _
   Public Property IsActive() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' This Property gets or sets the Data Store Name.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
   <Description("The Name of the Data Asset Store.")> _
    <DisplayName("Name")> _
    Public Overrides Property Name() As String
        Get
            ' Name stores nothing of its own and passes straight through to the base. The
            ' override exists so the grid attributes can be attached here.
            Return MyBase.Name
        End Get
        Set(ByVal Value As String)
            MyBase.Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Strings that are never assigned are Nothing, not an empty string, so callers must handle
    ''' Nothing.
    ''' </summary>
    Private _Description As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Description.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    <Description("The Description of the Data Asset Store.")> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal Value As String)
            Me._Description = Value
        End Set
    End Property


    Private _Reference As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Reference.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <Description("The Reference of the Data Asset Store.")> _
    Public Property Reference() As String
        Get
            Return Me._Reference
        End Get
        Set(ByVal Value As String)
            Me._Reference = Value
        End Set
    End Property

    Private _Organization As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Organization.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    <Description("The Organization of the Data Asset Store.")> _
    Public Property Organization() As String
        Get
            Return Me._Organization
        End Get
        Set(ByVal Value As String)
            Me._Organization = Value
        End Set
    End Property

    ''' <summary>
    ''' The LanguagesList converter drives the choices offered in the grid. The field itself
    ''' holds any string that code assigns.
    ''' </summary>
    Private _Language As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Language.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <TypeConverterAttribute(GetType(LanguagesList))> _
    <DisplayName("Language")> _
    <Description("The Language of the Data Asset Store.")> _
    Public Property Language() As String
        Get
            Return Me._Language
        End Get
        Set(ByVal Value As String)
            Me._Language = Value
        End Set
    End Property

    ''' <summary>
    ''' The RegionsList converter drives the choices offered in the grid. The field itself holds
    ''' any string that code assigns.
    ''' </summary>
    Private _Region As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Region.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <TypeConverterAttribute(GetType(RegionsList))> _
     <DisplayName("Region")> _
    <Description("The Region of the Data Asset Store.")> _
    Public Property Region() As String
        Get
            Return Me._Region
        End Get
        Set(ByVal Value As String)
            Me._Region = Value
        End Set
    End Property

    Private _Notes As String

    ''' <summary>
    ''' This Property gets or sets the Data Store Notes.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Store")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    <Description("The Notes for the Data Asset Store.")> _
    Public Property Notes() As String
        Get
            Return Me._Notes
        End Get
        Set(ByVal Value As String)
            Me._Notes = Value
        End Set
    End Property

    ''' <summary>
    ''' This Property gets or sets the Data Source Type.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    <Category("Data Source")> _
    <Description("The Data Type of the Data Asset Store.")> _
    <RefreshProperties(RefreshProperties.All)> _
    <DisplayName("Data Type")> _
    Public Overrides Property DataSourceType() As DataSourceTypes
        Get
            ' The value passes through to the base, and only the setter adds behaviour.
            Return MyBase.DataSourceType
        End Get
        Set(ByVal Value As DataSourceTypes)
            ' The base value is stored before the event is raised, so handlers that read
            ' DataSourceType see the new type. RefreshProperties.All makes the property grid
            ' re-read every property after this change.
            MyBase.DataSourceType = Value
            'Raise the Store Updated Event to set the Current Data Type
            'for the Active Data Connection.
            DataStoreConnection.OnStoreUpdated(Me)
        End Set
    End Property


    ''' <summary>
    ''' This Property gets or sets the Data Source Connection String of the Data Connection.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    <Category("Data Source")> _
    <Description("Gets or sets the Connection String for the Data Connection.")> _
    <DisplayName("Connection String")> _
    <XmlIgnore()> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property ConnectionString() As String
        Get
            Return MyBase.ConnectionString
        End Get
        Set(ByVal Value As String)
            ' Unlike DataSourceType and EncryptConnectionString, setting the connection string
            ' does not raise StoreUpdated. Because of XmlIgnore, XmlSerializer neither writes
            ' nor reads this value, so it does not survive an XML round trip of this object.
            MyBase.ConnectionString = Value

        End Set
    End Property

    ''' <summary>
    ''' Data Store allow Encrypt Connection String.
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataStoreEncryptConnectionString As Boolean
    ''' <summary>
    ''' This Property gets or sets the option to Encrypt the Connection String.
    ''' </summary>
    ''' <value>Boolean (True or False)</value>
    ''' <remarks></remarks>
    <Category("Data Source")> _
    <DisplayName("Encrypt Connection String")> _
    <Description("Gets or sets the option to Encrypt the Connection String for Security.")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Property EncryptConnectionString() As Boolean
        Get
            ' The value is kept in this class's own field rather than in the base class.
            ' Because the property is Overrides, reads made through a DataConnection reference
            ' also return this field.
            Return Me._DataStoreEncryptConnectionString
        End Get
        Set(ByVal value As Boolean)
            ' The field is assigned before StoreUpdated is raised, so handlers read the new
            ' setting.
            Me._DataStoreEncryptConnectionString = value

            'Raise the Store Updated Event to set the Encrypt Connection String Option.
            DataStoreConnection.OnStoreUpdated(Me)

        End Set

    End Property

    Private _DataServerName As String

    ''' <summary>
    ''' This Property gets or sets the Data Server Name.
    ''' </summary>
    ''' <returns>
    ''' String
    ''' </returns>
    ''' <remarks></remarks>
    <Category("Data Source")> _
    <[ReadOnly](True)> _
    <DisplayName("Data Server Name")> _
    <Description("The Name of the Data Server or Data Source used in the Connection String.")> _
    Public Property DataServerName() As String
        Get
            Return Me._DataServerName
        End Get
        Set(ByVal Value As String)
            Me._DataServerName = Value
        End Set
    End Property

    Private _DatabaseName As String

    ''' <summary>
    ''' This Property gets or sets the Database Name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Source")> _
    <[ReadOnly](True)> _
    <DisplayName("Database Name")> _
    <Description("The Database used in the Connection String.")> _
    Public Property DatabaseName() As String
        Get
            Return Me._DatabaseName
        End Get
        Set(ByVal Value As String)
            Me._DatabaseName = Value
        End Set
    End Property

    ''' <summary>
    ''' A new DataEncryption is created with every instance, so the property is not Nothing by
    ''' default. The setter does accept Nothing. PasswordPropertyText masks the text the grid
    ''' shows for this entry.
    ''' </summary>
    Private _DataEncryption As New DataEncryption


    ''' <summary>
    ''' This Property gets or sets the Data Store Password and Source.
    ''' </summary>
    ''' <remarks></remarks>
    <PasswordPropertyText(True)> _
    <Category("Data Encryption")> _
    <DisplayName("Password")> _
    <Description("The Data Encryption Password and Source.")> _
    Public Property DataEncryption() As DataEncryption
        Get
            Return Me._DataEncryption
        End Get
        Set(ByVal value As DataEncryption)
            Me._DataEncryption = value
        End Set
    End Property


    ''' <summary>
    ''' When nothing is assigned, the location is the first enum member, Global, because enum
    ''' fields start at zero.
    ''' </summary>
    Private _RSSFeedStoreLocation As RSSFeedStoreLocations

    ''' <summary>
    ''' Sets the Location of the RSS Feed Store File for the RSS Feed.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum RSSFeedStoreLocations
        ''' <summary>
        ''' Will set the RSS Feed Store File location to a global location for all users.
        ''' </summary>
        ''' <remarks></remarks>
        [Global]
        ''' <summary>
        ''' Will set the RSS Feed Store File location to a private location for each user.
        ''' </summary>
        ''' <remarks></remarks>
        [Private]
    End Enum

    ''' <summary>
    ''' This Property gets or sets the RSS FEED File Location for the RSS Feed.
    ''' </summary>
    ''' <value>RSSFeedStoreLocations (Global or Private)</value>
    ''' <remarks></remarks>
    <Category("RSS Feed Store")> _
    <DisplayName("Location")> _
    <Description("The Location of the RSS Feed Store File either as a Global or Private.")> _
    Public Property RSSFeedStoreLocation() As RSSFeedStoreLocations
        Get
            Return Me._RSSFeedStoreLocation
        End Get
        Set(ByVal value As RSSFeedStoreLocations)
            Me._RSSFeedStoreLocation = value

        End Set
    End Property


    ''' <summary>
    ''' The filter pairs are label and pattern separated by "|", for example "RSS files
    ''' (*.rss)|*.rss". They offer .rss, then .xml, then all files. The stored value is whatever
    ''' string the editor or code assigns, and it is not checked.
    ''' </summary>
    Private _RSSFeedStoreFile As String

    ''' <summary>
    ''' This Property gets or sets the RSS FEED File Location for the RSS Feed.
    ''' </summary>
    ''' <value>String</value>
    ''' <remarks></remarks>
    <Category("RSS Feed Store")> _
    <DisplayName("File")> _
    <FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
    <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    <Description("The Location of the RSS Feed Store File.")> _
    Public Property RSSFeedStoreFile() As String
        Get
            Return Me._RSSFeedStoreFile
        End Get
        Set(ByVal Value As String)
            Me._RSSFeedStoreFile = Value

        End Set
    End Property


    Private _CreatedBy As String

    ''' <summary>
    ''' This Property gets or sets the Creator User Name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("User Name")> _
    <[ReadOnly](True)> _
    <DisplayName("Created By")> _
    <Description("The User Name of the Creator.")> _
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As String)
            Me._CreatedBy = Value
        End Set
    End Property

    Private _ModifiedBy As String

    ''' <summary>
    ''' This Property gets or sets the Modifier User Name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("User Name")> _
    <[ReadOnly](True)> _
    <DisplayName("Modified By")> _
    <Description("The User Name of the Modifier.")> _
    Public Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy
        End Get
        Set(ByVal Value As String)
            Me._ModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' DateTime fields that are never assigned hold DateTime.MinValue. Callers should treat
    ''' that value as "not set" rather than as a real creation date.
    ''' </summary>
    Private _CreatedDate As DateTime

    ''' <summary>
    ''' This Property gets or sets the Created Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Time Stamps")> _
    <[ReadOnly](True)> _
    <DisplayName("Created Date")> _
    <Description("The Date the Data Asset Store was Created.")> _
    Public Property CreatedDate() As DateTime
        Get
            Return Me._CreatedDate
        End Get
        Set(ByVal Value As DateTime)
            Me._CreatedDate = Value
        End Set
    End Property

    Private _ModifiedDate As DateTime

    ''' <summary>
    ''' This Property gets or sets the Modified Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Time Stamps")> _
    <[ReadOnly](True)> _
    <DisplayName("Modified Date")> _
    <Description("The Date the Data Asset Store was Modified.")> _
    Public Property ModifiedDate() As DateTime
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal Value As DateTime)
            Me._ModifiedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The activation date, like the other dates here, stays at DateTime.MinValue until it is
    ''' assigned.
    ''' </summary>
    Private _DSActivatedDate As DateTime

    ''' <summary>
    ''' This Property gets or sets the Activated Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Activation")> _
   <DisplayName("Activated Date")> _
   <Description("The Date the Data Asset Store was Activated.")> _
   <[ReadOnly](True)> _
   Public Property ActivatedDate() As DateTime
        Get
            Return Me._DSActivatedDate
        End Get
        Set(ByVal Value As DateTime)
            Me._DSActivatedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The count starts at 0 and is only changed through the setter. Nothing in this class
    ''' increments it or limits its range.
    ''' </summary>
    Private _ActivatedCount As Integer

    ''' <summary>
    ''' This Property gets or sets the Number of times the Data Asset Store has been Activated.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    <Category("Data Activation")> _
   <DisplayName("Activated Count")> _
   <Description("The Total Number of Activations for the Data Asset Store.")> _
   <[ReadOnly](True)> _
    Public Property ActivatedCount() As Integer
        Get
            Return Me._ActivatedCount
        End Get
        Set(ByVal Value As Integer)
            Me._ActivatedCount = Value
        End Set
    End Property

    Private _LastActiveDate As DateTime

    ''' <summary>
    ''' This Property gets or sets the Last Active Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Activation")> _
  <DisplayName("Last Active Date")> _
  <Description("The Date the Data Asset Store was Last Active.")> _
  <[ReadOnly](True)> _
  Public Property LastActiveDate() As DateTime
        Get
            Return Me._LastActiveDate
        End Get
        Set(ByVal Value As DateTime)
            Me._LastActiveDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Data Store License Enabled.
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataStoreLicenseEnabled As Boolean
    ''' <summary>
    ''' This Property gets or sets the Licensing Enabled for the Data Asset Store.
    ''' </summary>
    ''' <value>Boolean (True or False)</value>
    ''' <remarks></remarks>
    <Category("Data Licensing")> _
    <DisplayName("Enabled")> _
    <Description("Enables or disables Licensing for the Data Asset Store.")> _
    Public Property LicenseEnabled() As Boolean
        Get
            Return Me._DataStoreLicenseEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._DataStoreLicenseEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The URI is stored as plain text. This class does not parse, resolve or check it.
    ''' </summary>
    Private _LicenseFileURI As String

    ''' <summary>
    ''' This Property gets or sets the Data Asset Store Licensing URI.
    ''' </summary>
    ''' <value>
    ''' String
    ''' </value>
    ''' <remarks></remarks>
    <Category("Data Licensing")> _
    <DisplayName("URI")> _
    <Description("The Location URI to the Licensing File for the Data Asset Store.")> _
    Public Property LicenseURI() As String
        Get
            Return Me._LicenseFileURI
        End Get
        Set(ByVal Value As String)
            Me._LicenseFileURI = Value

        End Set
    End Property

    Private _BackupName As String

    ''' <summary>
    ''' This Property gets or sets the Package Backup Name for the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Backup")> _
    <DisplayName("Backup Name")> _
    <Description("The Name of the Backup Package.")> _
    Public Property BackupName() As String
        Get
            Return Me._BackupName
        End Get
        Set(ByVal Value As String)
            Me._BackupName = Value
        End Set
    End Property

    Private _BackupLocation As String


    ''' <summary>
    ''' This Property gets or sets the Package Backup Completion Location for the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DisplayName("Backup Location")> _
    <Category("Data Backup")> _
    <Description("The Location of the Backup.")> _
    Public Property BackupLocation() As String
        Get
            Return Me._BackupLocation
        End Get
        Set(ByVal Value As String)
            Me._BackupLocation = Value
        End Set
    End Property


    ''' <summary>
    ''' This setting only records the choice. No encryption of a backup happens in this class.
    ''' </summary>
    Private _BackupEncrypted As Boolean

    ''' <summary>
    ''' This Property gets or sets the Package Backup Encrypted Status for the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Backup")> _
    <Description("Encrypt the Backup Package.")> _
    <DisplayName("Backup Encrypted")> _
    Public Property BackupEncrypted() As Boolean
        Get
            Return _BackupEncrypted
        End Get
        Set(ByVal Value As Boolean)
            _BackupEncrypted = Value
        End Set
    End Property

    ''' <summary>
    ''' Package Backup Compressed Boolean Value.
    ''' </summary>
    ''' <remarks></remarks>
    Private _BackupCompressed As Boolean
    ''' <summary>
    ''' This Property gets or sets the Package Backup Compression Status for the Data Asset Store.
    ''' </summary>
    ''' <value>Boolean (True or False)</value>
    ''' <remarks></remarks>
    <DisplayName("Backup Compressed")> _
    <Category("Data Backup")> _
    <Description("Compress the Backup Package.")> _
    Public Property BackupCompressed() As Boolean
        Get
            Return Me._BackupCompressed
        End Get
        Set(ByVal Value As Boolean)
            Me._BackupCompressed = Value
        End Set
    End Property

    ''' <summary>
    ''' The restore entries reuse the display names "Backup Name" and "Backup Location". The
    ''' grid keeps them apart only because they sit in the "Data Restore" category.
    ''' </summary>
    Private _RestoreName As String

    ''' <summary>
    ''' This Property gets or sets the Restore Package Name of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Restore")> _
    <DisplayName("Backup Name")> _
    <Description("The Name of the Backup Package to Restore.")> _
    Public Property RestoreName() As String
        Get
            Return Me._RestoreName
        End Get
        Set(ByVal Value As String)
            Me._RestoreName = Value
        End Set
    End Property

    ''' <summary>
    ''' The display name matches BackupLocation's, but the value is separate and sits under
    ''' "Data Restore".
    ''' </summary>
    Private _RestoreLocation As String

    ''' <summary>
    ''' This Property gets or sets the Restore Package Completion Files Location of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DisplayName("Backup Location")> _
    <Category("Data Restore")> _
    <Description("The Location of the Backup Package to Restore.")> _
    Public Property RestoreLocation() As String
        Get
            Return Me._RestoreLocation
        End Get
        Set(ByVal Value As String)
            Me._RestoreLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' ReadOnly(True) only affects the grid. The value is still written through the public
    ''' setter and by XmlSerializer.
    ''' </summary>
    Private _LastBackupBy As String

    ''' <summary>
    ''' This Property gets or sets the Last Backup By User Name of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Backup")> _
    <[ReadOnly](True)> _
       <Description("The User Name of the Last Backup.")> _
       <DisplayName("Last Backup By")> _
    Public Property LastBackupBy() As String
        Get
            Return Me._LastBackupBy
        End Get
        Set(ByVal Value As String)
            Me._LastBackupBy = Value
        End Set
    End Property

    Private _LastRestoreBy As String

    ''' <summary>
    ''' This Property gets or sets the Last Restore By User Name of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Restore")> _
     <[ReadOnly](True)> _
     <Description("The User Name of the Last Restore.")> _
     <DisplayName("Last Restore By")> _
    Public Property LastRestoreBy() As String
        Get
            Return Me._LastRestoreBy
        End Get
        Set(ByVal Value As String)
            Me._LastRestoreBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Until a backup is recorded, the date is DateTime.MinValue.
    ''' </summary>
    Private _LastBackupDate As Date

    ''' <summary>
    ''' This Property gets or sets the Last Backup Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DisplayName("Last Backup Date")> _
    <Description("The Last Backup Date of the Data Source.")> _
    <Category("Data Backup")> _
    <[ReadOnly](True)> _
    Public Property LastBackupDate() As Date
        Get
            Return Me._LastBackupDate
        End Get
        Set(ByVal Value As Date)
            Me._LastBackupDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Until a restore is recorded, the date is DateTime.MinValue.
    ''' </summary>
    Private _LastRestoreDate As Date

    ''' <summary>
    ''' This Property gets or sets the Last Restore Date of the Data Asset Store.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data Restore")> _
     <[ReadOnly](True)> _
     <Description("The Last Restore Date of the Data Source.")> _
     <DisplayName("Last Restore Date")> _
    Public Property LastRestoreDate() As Date
        Get
            Return Me._LastRestoreDate
        End Get
        Set(ByVal Value As Date)
            Me._LastRestoreDate = Value
        End Set
    End Property

    ''' <summary>
    ''' This Property gets the Validation status for the Data Asset Store.
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False)> _
     <XmlIgnore()> _
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return True
        End Get

    End Property

#End Region

End Class
