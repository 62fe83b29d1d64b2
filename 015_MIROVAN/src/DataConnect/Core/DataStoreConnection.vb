Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataConnect.Core

    ''' <summary>
    ''' Represents the Data Connection as a Data Asset Store.
    ''' </summary>
    <Serializable> _
    <XmlTypeAttribute(TypeName:="DataStoreConnection")> _
    <XmlRoot("DataStoreConnection")> _
    Public Class DataStoreConnection
        Inherits DataConnect.Core.DataConnection

#Region "Constants"

        ' Code Mapping to Object Property References (do not change)
        Private Const strCategoryName_Properties As String = "Data Store"
        ''' <summary>
        ''' These strings are the group headings shown in the grid. Changing one moves every
        ''' property that uses it into a differently named group.
        ''' </summary>
        Private Const strCategoryName_DataSource As String = "Data Source"
        Private Const strCategoryName_RssFeedStore As String = "RSS Feed Store"
        Private Const strCategoryName_UserName As String = "User Name"
        Private Const strCategoryName_TimeStamps As String = "Time Stamps"
        Private Const strCategoryName_DataActivation As String = "Data Activation"
        Private Const strCategoryName_DataLicensing As String = "Data Licensing"
        Private Const strCategoryName_DataBackup As String = "Data Backup"
        Private Const strCategoryName_DataRestore As String = "Data Restore"
        Private Const strCategoryName_DataEncryption As String = "Data Encryption"

#End Region

#Region "Enumerations"

        ''' <summary>
        ''' Represents the Data Link Store Locations for the Data Asset Stores.
        ''' </summary>
        Public Enum RSSFeedStoreLocations As Integer
            ''' <summary>
            ''' A new instance starts at Global because the backing field defaults to 0.
            ''' XmlSerializer writes enum members by name, so renaming a member stops saved files
            ''' from loading.
            ''' </summary>
            [Global] = 0
            [Private] = 1
        End Enum

#End Region

#Region "Member Variables"

#Region "Shadow"

        ' Private Members corresponding to the Public Properties
        ' Data Asset Store
        Private _DataStoreConnectionGuid As String
        ''' <summary>
        ''' Boolean fields start False and String fields start Nothing until assigned or loaded.
        ''' </summary>
        Private _DataStoreConnectionIsActive As Boolean
        Private _DataStoreConnectionName As String
        Private _DataStoreConnectionDescription As String
        Private _DataStoreConnectionReference As String
        Private _DataStoreConnectionOrganization As String
        Private _DataStoreConnectionLanguage As String
        Private _DataStoreConnectionRegion As String
        Private _DataStoreConnectionNotes As String
        ' Data Source
        Private _DataStoreConnectionDataSourceType As DataSourceTypes
        Private _DataStoreConnectionConnectionString As String
        Private _DataStoreConnectionEncryptConnectionString As Boolean
        Private _DataStoreConnectionDataServerName As String
        Private _DataStoreConnectionDatabaseName As String
        Private _DataStoreConnectionDataEncryption As DataEncryption
        ' RSS Feed Store
        Private _DataStoreConnectionRSSFeedLocation As RSSFeedStoreLocations
        Private _DataStoreConnectionRSSFeedFile As String
        ' User Name
        Private _DataStoreConnectionCreatedBy As String
        Private _DataStoreConnectionModifiedBy As String
        ' Time Stamps
        Private _DataStoreConnectionCreatedDate As Date
        ''' <summary>
        ''' Date fields hold Date.MinValue until set. Nothing here marks a date as unset.
        ''' </summary>
        Private _DataStoreConnectionModifiedDate As Date
        ' Data Activation
        Private _DataStoreConnectionActivatedDate As Date
        Private _DataStoreConnectionActivatedCount As Int32
        Private _DataStoreConnectionLastActiveDate As Date
        ' Data Licensing
        Private _DataStoreConnectionLicensingEnabled As Boolean
        Private _DataStoreConnectionLicensingUri As String
        ' Backup Package
        Private _DataStoreConnectionBackupName As String
        Private _DataStoreConnectionBackupLocation As String
        Private _DataStoreConnectionBackupEncryption As Boolean
        Private _DataStoreConnectionBackupCompression As Boolean
        ' Restore Package
        Private _DataStoreConnectionRestoreName As String
        Private _DataStoreConnectionRestoreLocation As String
        ' Last Backup
        Private _DataStoreConnectionLastBackupBy As String
        Private _DataStoreConnectionLastRestoreBy As String
        Private _DataStoreConnectionLastBackupDate As Date
        Private _DataStoreConnectionLastRestoreDate As Date
#End Region

#End Region

#Region "Properties"

#Region "Properties - Data Store"

        ''' <summary>
        ''' Gets or sets the GUID for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Data Asset Store GUID.")> _
        <DisplayNameAttribute("GUID")> _
        <ReadOnlyAttribute(True)> _
        Public Property GUID() As String
            Get
                Return _DataStoreConnectionGuid
            End Get
            Set(ByVal value As String)
                ' ReadOnlyAttribute(True) only blocks editing in the property grid. The setter
                ' stays public because XmlSerializer needs a public setter to restore the value on
                ' load. The same applies to every property marked read-only in this class.
                _DataStoreConnectionGuid = value
            End Set
        End Property

        '''<summary>
        ''' Gets or Sets the Data Asset Store as active.
        ''' </summary>
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Data Asset Store is Active.")> _
        <DisplayNameAttribute("Active")> _
        <ReadOnlyAttribute(True)> _
        Public Property IsActive() As Boolean
            Get
                Return _DataStoreConnectionIsActive
            End Get
            Set(ByVal value As Boolean)
                ' The grid cannot toggle this flag, so activation must be set from code or from a
                ' loaded file.
                _DataStoreConnectionIsActive = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets The Name for the Data Asset Store.
        ''' </summary>
        <DescriptionAttribute("The Name of the Data Asset Store.")> _
        <DisplayNameAttribute("Name")> _
        <CategoryAttribute(strCategoryName_Properties)> _
        Public Overrides Property Name() As String
            Get
                Return _DataStoreConnectionName
            End Get
            Set(ByVal value As String)
                ' The value is stored as given. Nothing and empty strings are accepted here and
                ' are only judged when IsValid is read.
                _DataStoreConnectionName = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Description for the Data Asset Store.
        ''' </summary>
        <DescriptionAttribute("The Description of the Data Asset Store.")> _
        <CategoryAttribute(strCategoryName_Properties)> _
        <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Description() As String
            Get
                Return _DataStoreConnectionDescription
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionDescription = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Reference for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Reference of the Data Asset Store.")> _
        Public Property Reference() As String
            Get
                Return _DataStoreConnectionReference
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionReference = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Organization for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Organization of the Data Asset Store.")> _
        <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Organization() As String
            Get
                Return _DataStoreConnectionOrganization
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionOrganization = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Language for the Data Asset Store.
        ''' </summary>
        <TypeConverter(GetType(DataReportEngine.LanguagesList))> _
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Language of the Data Asset Store.")> _
        <DisplayNameAttribute("Language")> _
        Public Property Language() As String
            Get
                Return _DataStoreConnectionLanguage
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionLanguage = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Geographical Region of the Data Asset Store.
        ''' </summary>
        <DisplayNameAttribute("Region")> _
        <TypeConverter(GetType(DataReportEngine.RegionsList))> _
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Region of the Data Asset Store.")> _
        Public Property Region() As String
            Get
                Return _DataStoreConnectionRegion
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionRegion = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Notes for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_Properties)> _
        <DescriptionAttribute("The Notes for the Data Asset Store.")> _
        <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property Notes() As String
            Get
                Return _DataStoreConnectionNotes
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionNotes = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Source"

        ''' <summary>
        ''' Gets or sets the Data Source Type for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataSource)> _
        <RefreshPropertiesAttribute(RefreshProperties.All)> _
        <DisplayNameAttribute("Data Type")> _
        <DescriptionAttribute("The Data Type of the Data Asset Store.")> _
        Public Overrides Property DataSourceType() As DataSourceTypes
            Get
                Return _DataStoreConnectionDataSourceType
            End Get
            Set(ByVal value As DataSourceTypes)
                ' RefreshProperties.All makes the grid re-read every property after this one is
                ' edited, so dependent values are shown again.
                _DataStoreConnectionDataSourceType = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Connection String for the Data Connection, required for backup purposes
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataSource)> _
        <DescriptionAttribute("Gets or sets the Connection String for the Data Connection.")> _
        <DisplayNameAttribute("Connection String")> _
        <RefreshPropertiesAttribute(RefreshProperties.All)> _
        <XmlIgnore()> _
        Public Overrides Property ConnectionString() As String
            Get
                ' ConnectionString carries XmlIgnore, so it is never written to or read from XML.
                ' After loading, this field is Nothing until set again, and IsValid passes the
                ' empty value to the second check.
                Return _DataStoreConnectionConnectionString
            End Get
            Set(ByVal value As String)
                ' RefreshProperties.All makes the grid re-read every property after this value is
                ' edited.
                _DataStoreConnectionConnectionString = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Encryption option for the Data Connection, required for backup purposes
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataSource)> _
        <DisplayNameAttribute("Encrypt Connection String")> _
        <DescriptionAttribute("Gets or sets the option to Encrypt the Connection String for Security.")> _
        <RefreshPropertiesAttribute(RefreshProperties.All)> _
        Public Overrides Property EncryptConnectionString() As Boolean
            Get
                Return _DataStoreConnectionEncryptConnectionString
            End Get
            Set(ByVal value As Boolean)
                _DataStoreConnectionEncryptConnectionString = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataSource)> _
        <ReadOnlyAttribute(True)> _
        <DescriptionAttribute("The Name of the Data Server or Data Source used in the Connection String.")> _
        <DisplayNameAttribute("Data Server Name")> _
        Public Property DataServerName() As String
            Get
                Return _DataStoreConnectionDataServerName
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionDataServerName = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Initial Catalog Database for the Data Asset Store.
        ''' </summary>
        <DescriptionAttribute("The Database used in the Connection String.")> _
        <DisplayNameAttribute("Database Name")> _
        <CategoryAttribute(strCategoryName_DataSource)> _
        <ReadOnlyAttribute(True)> _
        Public Property DatabaseName() As String
            Get
                Return _DataStoreConnectionDatabaseName
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionDatabaseName = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Encryption"

        ''' <summary>
        ''' Gets or sets the Data Encryption Password.
        ''' </summary>
        <PasswordPropertyTextAttribute(True)> _
        <DisplayNameAttribute("Password")> _
        <DescriptionAttribute("The Data Encryption Password and Source.")> _
        <CategoryAttribute(strCategoryName_DataEncryption)> _
        Public Property DataEncryption() As DataEncryption
            Get
                Return _DataStoreConnectionDataEncryption
            End Get
            Set(ByVal value As DataEncryption)
                ' PasswordPropertyTextAttribute asks the grid to mask the text it displays for
                ' this value.
                _DataStoreConnectionDataEncryption = Value
            End Set
        End Property

#End Region

#Region "Properties - RSS Feed Store"

        ''' <summary>
        ''' Gets or sets the Location of the RSS Feed Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_RssFeedStore)> _
        <DisplayNameAttribute("Location")> _
        <DescriptionAttribute("The Location of the RSS Feed Store File either as a Global or Private.")> _
        Public Property RSSFeedStoreLocation() As RSSFeedStoreLocations
            Get
                Return _DataStoreConnectionRSSFeedLocation
            End Get
            Set(ByVal value As RSSFeedStoreLocations)
                _DataStoreConnectionRSSFeedLocation = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the RSS Feed Store location.
        ''' </summary>
        <CategoryAttribute(strCategoryName_RssFeedStore)> _
        <DisplayNameAttribute("File")> _
        <DescriptionAttribute("The Location of the RSS Feed Store File.")> _
        <EditorAttribute(GetType(DataURIHelper.UIFilenameEditor), GetType(UITypeEditor))> _
        <DataURIHelper.FileDialogFilter("RSS files (*.rss)|*.rss|XML files (*.xml)|*.xml|All files (*.*)|*.*")> _
        Public Property RSSFeedStoreFile() As String
            Get
                Return _DataStoreConnectionRSSFeedFile
            End Get
            Set(ByVal value As String)
                ' The path is stored as given. Nothing here checks that the file exists or that it
                ' has an .rss or .xml extension.
                _DataStoreConnectionRSSFeedFile = Value
            End Set
        End Property

#End Region

#Region "Properties - Time Stamps"

        ''' <summary>
        ''' Gets or sets the User Name of the Creator of the Data Asset Store.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <CategoryAttribute(strCategoryName_UserName)> _
        <DescriptionAttribute("The User Name of the Creator.")> _
        <DisplayNameAttribute("Created By")> _
        Public Property CreatedBy() As String
            Get
                Return _DataStoreConnectionCreatedBy
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionCreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the User Name of the Modifier of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_UserName)> _
        <ReadOnlyAttribute(True)> _
        <DescriptionAttribute("The User Name of the Modifier.")> _
        <DisplayNameAttribute("Modified By")> _
        Public Property ModifiedBy() As String
            Get
                Return _DataStoreConnectionModifiedBy
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Created Date of the Data Asset Store.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <DisplayNameAttribute("Created Date")> _
        <DescriptionAttribute("The Date the Data Asset Store was Created.")> _
        <CategoryAttribute(strCategoryName_TimeStamps)> _
        Public Property CreatedDate() As Date
            Get
                Return _DataStoreConnectionCreatedDate
            End Get
            Set(ByVal value As Date)
                _DataStoreConnectionCreatedDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Modified Date of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_TimeStamps)> _
        <DisplayNameAttribute("Modified Date")> _
        <DescriptionAttribute("The Date the Data Asset Store was Modified.")> _
        <ReadOnlyAttribute(True)> _
        Public Property ModifiedDate() As Date
            Get
                Return _DataStoreConnectionModifiedDate
            End Get
            Set(ByVal value As Date)
                ' No setter in this class stamps ModifiedDate or ModifiedBy when other properties
                ' change. Callers must set them.
                _DataStoreConnectionModifiedDate = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Activation"

        ''' <summary>
        ''' Gets or sets the Activated Date of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataActivation)> _
        <DisplayNameAttribute("Activated Date")> _
        <DescriptionAttribute("The Date the Data Asset Store was Activated.")> _
        <ReadOnlyAttribute(True)> _
        Public Property ActivatedDate() As Date
            Get
                Return _DataStoreConnectionActivatedDate
            End Get
            Set(ByVal value As Date)
                _DataStoreConnectionActivatedDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Activated Count of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataActivation)> _
        <DisplayNameAttribute("Activated Count")> _
        <DescriptionAttribute("The Total Number of Activations for the Data Asset Store.")> _
        <ReadOnlyAttribute(True)> _
        Public Property ActivatedCount() As Int32
            Get
                Return _DataStoreConnectionActivatedCount
            End Get
            Set(ByVal value As Int32)
                ' Any Int32 is stored, including zero and negative counts. Nothing here increments
                ' the count.
                _DataStoreConnectionActivatedCount = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Last Active Date of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataActivation)> _
        <DisplayNameAttribute("Last Active Date")> _
        <DescriptionAttribute("The Date the Data Asset Store was Last Active.")> _
        <ReadOnlyAttribute(True)> _
        Public Property LastActiveDate() As Date
            Get
                Return _DataStoreConnectionLastActiveDate
            End Get
            Set(ByVal value As Date)
                _DataStoreConnectionLastActiveDate = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Licensing"

        ''' <summary>
        ''' Gets or sets the Licensing Enabled option for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataLicensing)> _
        <DisplayNameAttribute("Enabled")> _
        <DescriptionAttribute("Enables or disables Licensing for the Data Asset Store.")> _
        Public Property LicenseEnabled() As Boolean
            Get
                Return _DataStoreConnectionLicensingEnabled
            End Get
            Set(ByVal value As Boolean)
                _DataStoreConnectionLicensingEnabled = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Licensing Uri for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataLicensing)> _
        <DisplayNameAttribute("URI")> _
        <DescriptionAttribute("The Location URI to the Licensing File for the Data Asset Store.")> _
        Public Property LicenseURI() As String
            Get
                Return _DataStoreConnectionLicensingUri
            End Get
            Set(ByVal value As String)
                ' The URI is stored as plain text without parsing, and it is kept even when
                ' LicenseEnabled is False.
                _DataStoreConnectionLicensingUri = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Backup"

        ''' <summary>
        ''' Gets or sets the option to Backup the Package Name of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DescriptionAttribute("The Name of the Backup Package.")> _
        <DisplayNameAttribute("Backup Name")> _
        Public Property BackupName() As String
            Get
                Return _DataStoreConnectionBackupName
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionBackupName = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the option to Backup the Package Location of the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DescriptionAttribute("The Location of the Backup.")> _
        <DisplayNameAttribute("Backup Location")> _
        Public Property BackupLocation() As String
            Get
                Return _DataStoreConnectionBackupLocation
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionBackupLocation = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the option to Backup the Package Encrypted for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DisplayNameAttribute("Backup Encrypted")> _
        <DescriptionAttribute("Encrypt the Backup Package.")> _
        Public Property BackupEncrypted() As Boolean
            Get
                Return _DataStoreConnectionBackupEncryption
            End Get
            Set(ByVal value As Boolean)
                _DataStoreConnectionBackupEncryption = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the option to Backup the Package Compressed for the Data Asset Store.
        ''' </summary>
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DisplayNameAttribute("Backup Compressed")> _
        <DescriptionAttribute("Compress the Backup Package.")> _
        Public Property BackupCompressed() As Boolean
            Get
                Return _DataStoreConnectionBackupCompression
            End Get
            Set(ByVal value As Boolean)
                _DataStoreConnectionBackupCompression = Value
            End Set
        End Property

#End Region

#Region "Properties - Data Restore"

        ''' <summary>
        ''' Gets or sets the Restore Name of the Data Asset to Restore.
        ''' </summary>
        <DescriptionAttribute("The Name of the Backup Package to Restore.")> _
        <CategoryAttribute(strCategoryName_DataRestore)> _
        <DisplayNameAttribute("Backup Name")> _
        Public Property RestoreName() As String
            Get
                Return _DataStoreConnectionRestoreName
            End Get
            Set(ByVal value As String)
                ' This shows as "Backup Name", the same label as BackupName. The two are told
                ' apart only by their Data Restore and Data Backup headings.
                _DataStoreConnectionRestoreName = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Restore Location of the Data Asset to Restore.
        ''' </summary>
        <DescriptionAttribute("The Location of the Backup Package to Restore.")> _
        <CategoryAttribute(strCategoryName_DataRestore)> _
        <DisplayNameAttribute("Backup Location")> _
        Public Property RestoreLocation() As String
            Get
                Return _DataStoreConnectionRestoreLocation
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionRestoreLocation = Value
            End Set
        End Property

#End Region

#Region "Properties - Last Backup and Restore"

        ''' <summary>
        ''' Gets or sets the User Name of the Last Backup.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DescriptionAttribute("The User Name of the Last Backup.")> _
        <DisplayNameAttribute("Last Backup By")> _
        Public Property LastBackupBy() As String
            Get
                ' The Last Backup and Restore values use the Data Backup and Data Restore
                ' categories. The grid therefore lists them under those two headings, not as a
                ' separate group.
                Return _DataStoreConnectionLastBackupBy
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionLastBackupBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the User Name of the Last Restore.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <CategoryAttribute(strCategoryName_DataRestore)> _
        <DescriptionAttribute("The User Name of the Last Restore.")> _
        <DisplayNameAttribute("Last Restore By")> _
        Public Property LastRestoreBy() As String
            Get
                Return _DataStoreConnectionLastRestoreBy
            End Get
            Set(ByVal value As String)
                _DataStoreConnectionLastRestoreBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Last Backup Date of the Data Asset Store.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <CategoryAttribute(strCategoryName_DataBackup)> _
        <DescriptionAttribute("The Last Backup Date of the Data Source.")> _
        <DisplayNameAttribute("Last Backup Date")> _
        Public Property LastBackupDate() As Date
            Get
                Return _DataStoreConnectionLastBackupDate
            End Get
            Set(ByVal value As Date)
                _DataStoreConnectionLastBackupDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Last Restore Date of the Data Asset Store.
        ''' </summary>
        <ReadOnlyAttribute(True)> _
        <CategoryAttribute(strCategoryName_DataRestore)> _
        <DescriptionAttribute("The Last Restore Date of the Data Source.")> _
        <DisplayNameAttribute("Last Restore Date")> _
        Public Property LastRestoreDate() As Date
            Get
                Return _DataStoreConnectionLastRestoreDate
            End Get
            Set(ByVal value As Date)
                _DataStoreConnectionLastRestoreDate = Value
            End Set
        End Property

#End Region

#Region "Property - Validations"

        ''' <summary>
        ''' Whether a required value is given (not empty or blank).
        ''' </summary>
        Private Shared Function Validate(ByVal value As String) As Boolean
            Return Not String.IsNullOrWhiteSpace(value)
        End Function

        ''' <summary>
        ''' IsValid is computed on every read. It is neither saved to XML nor shown in the grid.
        ''' </summary>
        <XmlIgnore()> _
        <Browsable(False)> _
        Public ReadOnly Property IsValid() As Boolean
            Get
                ' Name Map
                If Validate(Me.Name) = False Then
                    Return False
                End If

                ' Connection String Map
                If Validate(Me.ConnectionString) = False Then
                    Return False
                End If

                ' Name is checked before ConnectionString, and the first failing check returns
                ' False. Only an object that passes both reaches here.
                Return True
            End Get
        End Property

#End Region

#End Region

#Region "Events"

        ''' <summary>
        ''' Represents the Shared Event when Store Updates occur.
        ''' </summary>
        ''' <param name="e">The Data Store Connection that was Updated</param>
        Public Shared Event StoreUpdated(ByVal e As DataStoreConnection)

        ''' <summary>
        ''' Invokes the Store Updated Event to all instances.
        ''' </summary>
        ''' <param name="e">The Data Store Connection that was Updated</param>
        Public Overloads Shared Sub OnStoreUpdated(ByVal e As DataStoreConnection)
            ' StoreUpdated is Shared, so it is raised once for the class, not per object, and
            ' every handler added anywhere receives it. Handlers run one after another on the
            ' calling thread, and an exception from one stops the rest. With no handlers attached
            ' nothing happens. The class holds each added handler, so the object behind it stays
            ' reachable until the handler is removed.
            RaiseEvent StoreUpdated(e)
        End Sub

#End Region

    End Class

End Namespace
