Imports System.Xml.Serialization
Imports System.ComponentModel
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataAssetEngine

Namespace DataAssetEngine

    ''' <summary>
    ''' Data Source Connection Class.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    <XmlType(TypeName:="DataSourceConnection")> _
    <XmlRoot("DataSourceConnection")> _
    <DefaultProperty("ID")> _
    Public Class DataSourceConnection
        Inherits DataSourceBase

        ''' <summary>
        ''' Data Source Connection Data Link Types.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum DataLinkTypes
            ''' <summary>
            ''' The value is stored in the row under CTV (Data_Store_Connection_String is 0,
            ''' Data_Store_Raw is 1), so members must keep their order. Inserting one would change
            ''' what existing rows mean.
            ''' </summary>
            Data_Store_Connection_String
            Data_Store_Raw
        End Enum

        ''' <summary>
        ''' Data Source Connection Data Raw Types.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum DataRawTypes
            ''' <summary>
            ''' The value is saved as its Integer (XML 0, CSV 1, JSon 2), so reordering or inserting
            ''' members changes how saved rows read back.
            ''' </summary>
            XML
            CSV
            JSon
        End Enum

        ''' <summary>
        ''' Data Source Connection Data Enabled Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataEnabled As Boolean = True

        ''' <summary>
        ''' Data Source Connection Type Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataLinkType As DataLinkTypes

        ''' <summary>
        ''' Data Source Connection Data Raw Source Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataRawSource As DataStore.ResourceSources

        ''' <summary>
        ''' Data Source Connection Data Raw Type Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataRawType As DataRawTypes

        ''' <summary>
        ''' Data Source Connection Data Raw Text Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataRawText As String

        ''' <summary>
        ''' Data Source Connection Data Raw File Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataRawFile As String

        ''' <summary>
        ''' Data Source Connection Data Raw Encrypted Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_DataRawEncrypted As Boolean

        ''' <summary>
        ''' Data Source Connection Namespace Prefix Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_NamespacePrefix As String

        ''' <summary>
        ''' Data Source Connection Namespace URI Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_NamespaceURI As String

        ''' <summary>
        ''' Data Source Connection Backup Name Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_BackupName As String

        ''' <summary>
        ''' Data Source Connection Backup Location Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_BackupLocation As String

        ''' <summary>
        ''' Data Source Connection Backup Tables Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_BackupTables As String

        ''' <summary>
        ''' Data Source Connection Backup Encrypted Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_BackupEncrypted As Boolean

        ''' <summary>
        ''' Data Source Connection Backup Compressed Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_BackupCompressed As Boolean

        ''' <summary>
        ''' Data Source Connection Restore Name Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_RestoreName As String

        ''' <summary>
        ''' Data Source Connection Restore Location Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_RestoreLocation As String

        ''' <summary>
        ''' Data Source Connection Last Backup By Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_LastBackupBy As String

        ''' <summary>
        ''' Data Source Connection Last Restore By Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_LastRestoreBy As String

        ''' <summary>
        ''' Data Source Connection Last Backup Date Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_LastBackupDate As Date

        ''' <summary>
        ''' Data Source Connection Last Restore Date Member Variable.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_LastRestoreDate As Date

        ''' <summary>
        ''' New Data Source Connection.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.new()
        End Sub

        ''' <summary>
        ''' New Data Source Connection of a given type.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal e As DataSourceTypes)
            MyBase.New()
        End Sub

        ''' <summary>
        ''' New Data Source Connection.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal e As DataSourceTypes, ByVal p As String)
            MyBase.new()
            ' The argument goes through URIHelper.Element with the connection key before it
            ' becomes the connection string, rather than being stored as given.
            Me.ConnectionString = URIHelper.Element(URIHelper.KEY_CONNECTION, p)
        End Sub

        ''' <summary>
        ''' Gets the Data Source Connection ID.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("ID"), _
        Browsable(True), _
        XmlAttribute(), _
        Category("Data Source"), _
        Description("The ID of the Data Source."), _
        [ReadOnly](True)> _
        Public Overrides Property ID As Integer
            Get
                ' ID is overridden to show it read-only and serialize it as an XML attribute; the
                ' value is still kept by the base class.
                Return MyBase.ID
            End Get
            Set(value As Integer)
                MyBase.ID = value
            End Set
        End Property

        ''' <summary>
        ''' Gets the Data Source Connection GUID Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("GUID"), _
        Browsable(True), _
        [ReadOnly](True), _
        Description("The GUID of the Data Source."), _
        XmlAttribute(), _
        Category("Data Source")> _
        Public Overrides Property GUID As String
            Get
                ' This follows the same pattern as ID: read-only in the grid, an XML attribute
                ' when serialized, and stored by the base class.
                Return MyBase.GUID
            End Get
            Set(value As String)
                MyBase.GUID = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Name Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Name"), _
        Category("Data Source"), _
        Description("Gets or sets the Data Source Name associated with the Data Connection.")> _
        Public Overrides Property DataSourceName As String
            Get
                ' This is overridden only to show the base name as "Name" in the Data Source
                ' category.
                Return MyBase.DataSourceName
            End Get
            Set(value As String)
                MyBase.DataSourceName = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Enabled Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Data Enabled"), _
        Description("The Data Source Link Enabled."), _
        Category("Data Link")> _
        Public Property DataEnabled As Boolean
            Get
                ' The field starts True on a new instance, but GetRowDataItems replaces it with
                ' the stored DED value.
                Return Me.m_DataEnabled
            End Get
            Set(value As Boolean)
                Me.m_DataEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Link Type Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Data Source Link Type as a Data Connection String or Data Store Raw."), _
        Category("Data Link"), _
        DisplayName("Link Type")> _
        Public Property DataLinkType As DataLinkTypes
            Get
                Return Me.m_DataLinkType
            End Get
            Set(value As DataLinkTypes)
                Me.m_DataLinkType = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Raw Source Type Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Raw"), _
        Description("The Data Raw Source as either Embedded Text or a File."), _
        DisplayName("Raw Source")> _
        Public Property DataRawSource As DataStore.ResourceSources
            Get
                ' Only Embedded_Text keeps the data in DataRawText. Any other source value sends
                ' GetDataRaw and PutDataRaw to the file named by DataRawFile.
                Return Me.m_DataRawSource
            End Get
            Set(value As DataStore.ResourceSources)
                Me.m_DataRawSource = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Raw Type Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Raw"), _
        Description("The Data Raw Type can be specified as Data Raw XML, JSon or CSV Data."), _
        DisplayName("Raw Type")> _
        Public Property DataRawType As DataRawTypes
            Get
                Return Me.m_DataRawType
            End Get
            Set(value As DataRawTypes)
                Me.m_DataRawType = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Raw Text Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Data Raw Embedded Text."), _
        Category("Data Raw"), _
        DisplayName("Raw Text"), _
        Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property DataRawText As String
            Get
                ' The value is persisted after the separator in the round-trip column, not under
                ' its own key, so it is read and written together with the connection string.
                Return Me.m_DataRawText
            End Get
            Set(value As String)
                Me.m_DataRawText = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Raw File Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(DataURIHelper.UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), _
        DataURIHelper.FileDialogFilter("XML files (*.xml)|*.xml|CSV files (*.csv)|*.csv|JSon files (*.json)|*.json|All files (*.*)|*.*"), _
        Description("The Location for the Raw Data File for the Data Source."), _
        DisplayName("Raw File"), _
        Category("Data Raw")> _
        Public Property DataRawFile As String
            Get
                Return Me.m_DataRawFile
            End Get
            Set(value As String)
                Me.m_DataRawFile = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Data Raw Encrypted Value.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Raw"), _
        DisplayName("Raw Encrypted"), _
        Description("Encrypt the Raw Data for the Data Source.")> _
        Public Property DataRawEncrypted As Boolean
            Get
                Return Me.m_DataRawEncrypted
            End Get
            Set(value As Boolean)
                ' This applies only when the data is in a file; embedded text is stored and
                ' returned without encryption.
                Me.m_DataRawEncrypted = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Namespace Prefix.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Namespace"), _
        Description("The Namespace Prefix for the Data Source as used for XQueries."), _
        DisplayName("Namespace Prefix")> _
        Public Property NamespacePrefix As String
            Get
                Return Me.m_NamespacePrefix
            End Get
            Set(value As String)
                Me.m_NamespacePrefix = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Namespace URI.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Namespace URI for the Data Source as used for XQueries."), _
        Category("Data Namespace"), _
        DisplayName("Namespace URI")> _
        Public Property NamespaceURI As String
            Get
                Return Me.m_NamespaceURI
            End Get
            Set(value As String)
                Me.m_NamespaceURI = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Backup Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Name of the Backup Package."), _
        DisplayName("Backup Name"), _
        Category("Data Backup")> _
        Public Property BackupName As String
            Get
                Return Me.m_BackupName
            End Get
            Set(value As String)
                Me.m_BackupName = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Backup Location.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Backup Location"), _
        Description("The Location of the Backup."), _
        Category("Data Backup")> _
        Public Property BackupLocation As String
            Get
                Return Me.m_BackupLocation
            End Get
            Set(value As String)
                Me.m_BackupLocation = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Backup Tables.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Data Tables to Backup."), _
        Category("Data Backup"), _
        DisplayName("Backup Tables")> _
        Public Property BackupTables As String
            Get
                Return Me.m_BackupTables
            End Get
            Set(value As String)
                Me.m_BackupTables = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Backup Encrypted.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Backup Encrypted"), _
        Category("Data Backup"), _
        Description("Encrypt the Backup Package.")> _
        Public Property BackupEncrypted As Boolean
            Get
                Return Me.m_BackupEncrypted
            End Get
            Set(value As Boolean)
                Me.m_BackupEncrypted = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Backup Compressed.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Backup"), _
        Description("Compress the Backup Package."), _
        DisplayName("Backup Compressed")> _
        Public Property BackupCompressed As Boolean
            Get
                Return Me.m_BackupCompressed
            End Get
            Set(value As Boolean)
                Me.m_BackupCompressed = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Restore Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Name of the Backup Package to Restore."), _
        Category("Data Restore"), _
        DisplayName("Backup Name")> _
        Public Property RestoreName As String
            Get
                ' This is shown as "Backup Name" under Data Restore, while BackupName uses the
                ' same display name under Data Backup, so only the category tells them apart in
                ' the grid.
                Return Me.m_RestoreName
            End Get
            Set(value As String)
                Me.m_RestoreName = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Restore Location.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Location of the Backup Package to Restore."), _
        DisplayName("Backup Location"), _
        Category("Data Restore")> _
        Public Property RestoreLocation As String
            Get
                Return Me.m_RestoreLocation
            End Get
            Set(value As String)
                Me.m_RestoreLocation = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Last Backup By.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The User Name of the Last Backup."), _
        DisplayName("Last Backup By"), _
        Category("Data Backup"), _
        [ReadOnly](True)> _
        Public Property LastBackupBy As String
            Get
                Return Me.m_LastBackupBy
            End Get
            Set(value As String)
                Me.m_LastBackupBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Last Restore By.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Last Restore By"), _
        [ReadOnly](True), _
        Category("Data Restore"), _
        Description("The User Name of the Last Restore.")> _
        Public Property LastRestoreBy As String
            Get
                Return Me.m_LastRestoreBy
            End Get
            Set(value As String)
                Me.m_LastRestoreBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Last Backup Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Data Backup"), _
        Description("The Last Backup Date of the Data Source."), _
        [ReadOnly](True), _
        DisplayName("Last Backup Date")> _
        Public Property LastBackupDate As Date
            Get
                Return Me.m_LastBackupDate
            End Get
            Set(value As Date)
                Me.m_LastBackupDate = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Data Source Connection Last Restore Date.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Last Restore Date of the Data Source."), _
        Category("Data Restore"), _
        DisplayName("Last Restore Date"), _
        [ReadOnly](True)> _
        Public Property LastRestoreDate As Date
            Get
                Return Me.m_LastRestoreDate
            End Get
            Set(value As Date)
                Me.m_LastRestoreDate = value
            End Set
        End Property

#Region " Data Row Public Constants "

        ''' <summary>
        ''' Data Row Data Enabled.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_ENABLED As String = "DED"

        ''' <summary>
        ''' Data Row Connection Type.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_CONNECTION_TYPE As String = "CTV"

        ''' <summary>
        ''' Data Row Data Raw Source.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_RAW_SOURCE As String = "DRS"

        ''' <summary>
        ''' Data Row Data Raw Type.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_RAW_TYPE As String = "DRT"

        ''' <summary>
        ''' Data Row Data Raw Text.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_RAW_TEXT As String = "DRV"

        ''' <summary>
        ''' Data Row Data Raw File.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_RAW_FILE As String = "DRF"

        ''' <summary>
        ''' Data Row Data Raw Encrypted.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_DATA_RAW_ENCRYPTED As String = "DRE"

        ''' <summary>
        ''' Data Row Namespace Prefix
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_NAMESPACE_PREFIX As String = "NSP"

        ''' <summary>
        ''' Data Row Namespace URI.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_NAMESPACE_URI As String = "NSU"

        ''' <summary>
        ''' Data Row Backup Name.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_BACKUP_NAME As String = "BAN"

        ''' <summary>
        ''' Data Row Backup Location.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_BACKUP_LOCATON As String = "BAL"

        ''' <summary>
        ''' Data Row Backup Tables.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_BACKUP_TABLES As String = "BAT"

        ''' <summary>
        ''' Data Row Backup Encrypted.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_BACKUP_ENCRYPTED As String = "BAE"

        ''' <summary>
        ''' Data Row Backup Compressed.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_BACKUP_COMPRESSED As String = "BAC"

        ''' <summary>
        ''' Data Row Restore Name.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_RESTORE_NAME As String = "REN"

        ''' <summary>
        ''' Data Row Restore Location.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_RESTORE_LOCATION As String = "REL"

        ''' <summary>
        ''' Data Row Last Backup By.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_LAST_BACKUP_BY As String = "LBB"

        ''' <summary>
        ''' Data Row Last Restore By.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_LAST_RESTORE_BY As String = "LRB"

        ''' <summary>
        ''' Data Row Last Backup Date.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_LAST_BACKUP_DATE As String = "LBD"

        ''' <summary>
        ''' Data Row Last Restore Date.
        ''' </summary>
        ''' <remarks></remarks>
        Friend Const DATA_ROW_LAST_RESTORE_DATE As String = "LRD"

#End Region

        ''' <summary>
        ''' Gets the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub GetRowDataItems()

            '  Call the Base Class Method.
            MyBase.GetRowDataItems()

            '  Set the Data Source Data Values.
            Me.DataEnabled = Me.DataRow.GetValue(Of Boolean)(DATA_ROW_DATA_ENABLED)
            ' Enum values are read straight from the stored numbers, which is why the member order
            ' of DataLinkTypes and DataRawTypes must not change.
            Me.DataLinkType = Me.DataRow.GetValue(Of DataLinkTypes)(DATA_ROW_CONNECTION_TYPE)
            Me.DataRawSource = Me.DataRow.GetValue(Of DataStore.ResourceSources)(DATA_ROW_DATA_RAW_SOURCE)
            Me.DataRawType = Me.DataRow.GetValue(Of DataRawTypes)(DATA_ROW_DATA_RAW_TYPE)
            ' The raw text is split out of the round-trip column that SetDataRawText writes, so it
            ' depends on that column's layout rather than on a key of its own.
            Me.DataRawText = Me.GetDataRawText()
            Me.DataRawFile = Me.DataRow.GetValue(Of String)(DATA_ROW_DATA_RAW_FILE)
            Me.DataRawEncrypted = Me.DataRow.GetValue(Of Boolean)(DATA_ROW_DATA_RAW_ENCRYPTED)
            Me.NamespacePrefix = Me.DataRow.GetValue(Of String)(DATA_ROW_NAMESPACE_PREFIX)
            Me.NamespaceURI = Me.DataRow.GetValue(Of String)(DATA_ROW_NAMESPACE_URI)

            '  Set the Data Source Backup Data Values.
            Me.BackupName = Me.DataRow.GetValue(Of String)(DATA_ROW_BACKUP_NAME)
            ' The key constant is spelled LOCATON in both methods, so a rename has to cover both
            ' or the backup location stops round-tripping.
            Me.BackupLocation = Me.DataRow.GetValue(Of String)(DATA_ROW_BACKUP_LOCATON)
            Me.BackupTables = Me.DataRow.GetValue(Of String)(DATA_ROW_BACKUP_TABLES)
            Me.BackupEncrypted = Me.DataRow.GetValue(Of Boolean)(DATA_ROW_BACKUP_ENCRYPTED)
            Me.BackupCompressed = Me.DataRow.GetValue(Of Boolean)(DATA_ROW_BACKUP_COMPRESSED)
            Me.RestoreName = Me.DataRow.GetValue(Of String)(DATA_ROW_RESTORE_NAME)
            Me.RestoreLocation = Me.DataRow.GetValue(Of String)(DATA_ROW_RESTORE_LOCATION)

            '  Set the Data Source Restore Data Values.
            Me.LastBackupBy = Me.DataRow.GetValue(Of String)(DATA_ROW_LAST_BACKUP_BY)
            Me.LastRestoreBy = Me.DataRow.GetValue(Of String)(DATA_ROW_LAST_RESTORE_BY)
            Me.LastBackupDate = Me.DataRow.GetValue(Of Date)(DATA_ROW_LAST_BACKUP_DATE)
            Me.LastRestoreDate = Me.DataRow.GetValue(Of Date)(DATA_ROW_LAST_RESTORE_DATE)

        End Sub

        ''' <summary>
        ''' Sets the Data Row Data Items.
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub SetRowDataItems()

            '  Call the Base Class Method.
            MyBase.SetRowDataItems()

            '  Set the Data Source Data Values.
            Me.DataRow.SetValue(DATA_ROW_DATA_ENABLED, Me.DataEnabled)
            ' This is written without a cast, while the raw type below is cast to Integer. Both
            ' are read back by GetValue as their enum types.
            Me.DataRow.SetValue(DATA_ROW_CONNECTION_TYPE, Me.DataLinkType)
            Me.DataRow.SetValue(DATA_ROW_DATA_RAW_SOURCE, Me.DataRawSource)
            Me.DataRow.SetValue(DATA_ROW_DATA_RAW_TYPE, CType(Me.DataRawType, Integer))
            ' This runs after the base call, so whatever the round-trip column held is replaced by
            ' the connection string, the separator and the raw text. The connection string is read
            ' from the property at this moment, so it must already hold its final value.
            Me.SetDataRawText(Me.DataRawText)
            Me.DataRow.SetValue(DATA_ROW_DATA_RAW_FILE, Me.DataRawFile)
            Me.DataRow.SetValue(DATA_ROW_DATA_RAW_ENCRYPTED, Me.DataRawEncrypted)
            Me.DataRow.SetValue(DATA_ROW_NAMESPACE_PREFIX, Me.NamespacePrefix)
            Me.DataRow.SetValue(DATA_ROW_NAMESPACE_URI, Me.NamespaceURI)

            '  Set the Data Source Backup Data Valuess.
            Me.DataRow.SetValue(DATA_ROW_BACKUP_NAME, Me.BackupName)
            Me.DataRow.SetValue(DATA_ROW_BACKUP_LOCATON, Me.BackupLocation)
            Me.DataRow.SetValue(DATA_ROW_BACKUP_TABLES, Me.BackupTables)
            Me.DataRow.SetValue(DATA_ROW_BACKUP_ENCRYPTED, Me.BackupEncrypted)
            Me.DataRow.SetValue(DATA_ROW_BACKUP_COMPRESSED, Me.BackupCompressed)
            DataRow.SetValue(DATA_ROW_RESTORE_NAME, Me.RestoreName)
            DataRow.SetValue(DATA_ROW_RESTORE_LOCATION, Me.RestoreLocation)

            '  Set the Data Source Restore Data Values.
            Me.DataRow.SetValue(DATA_ROW_LAST_BACKUP_BY, Me.LastBackupBy)
            Me.DataRow.SetValue(DATA_ROW_LAST_RESTORE_BY, Me.LastRestoreBy)
            ' This is read back as Date in GetRowDataItems, so keep the type the same on both
            ' sides.
            Me.DataRow.SetValue(DATA_ROW_LAST_BACKUP_DATE, Me.LastBackupDate)
            Me.DataRow.SetValue(DATA_ROW_LAST_RESTORE_DATE, Me.LastRestoreDate)

        End Sub

        ''' <summary>
        ''' Get the DataRaw from the raw text or file as a string.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetDataRaw() As String
            With Me
                ' Any source other than Embedded_Text is treated as a file, so a new
                ' ResourceSources member would fall into the file branch.
                Select Case .DataRawSource
                    Case DataStore.ResourceSources.Embedded_Text
                        ' Embedded text is returned as stored, and DataRawEncrypted is not
                        ' consulted for it.
                        Return .DataRawText
                    Case Else
                        ' The path comes from DataRawFile. An empty or null read skips decryption
                        ' and is returned as read.
                        Dim rawData As String = URIHelper.TryReadTextFileToString(.DataRawFile)
                        If Not String.IsNullOrEmpty(rawData) AndAlso .DataRawEncrypted Then
                            ' This must be the inverse of the EncryptString call in PutDataRaw,
                            ' since a file written encrypted is read back through here.
                            rawData = EncryptionService.DecryptString(rawData)
                        End If
                        Return rawData
                End Select
            End With
        End Function

        ''' <summary>
        ''' Put the DataRaw to the raw text or file as a string.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Overloads Function PutDataRaw(ByVal e As String) As Boolean
            With Me
                ' This uses the same branch rule as GetDataRaw, so data put in one place is read
                ' back from that same place.
                Select Case .DataRawSource
                    Case DataStore.ResourceSources.Embedded_Text
                        ' Only the property changes here; the text reaches the row when
                        ' SetRowDataItems next runs.
                        .DataRawText = e
                        Return True
                    Case Else
                        If .DataRawEncrypted Then
                            e = EncryptionService.EncryptString(e)
                        End If
                        ' The file is written at once rather than on save, so it can change before
                        ' the row itself is stored.
                        URIHelper.WriteFile(.DataRawFile, e)
                        ' Both branches return True, so this method itself never returns False.
                        Return True
                End Select
            End With
        End Function

#Region " Helper Function and Constants "

        ''' <summary>
        ''' Data Raw Separator.
        ''' </summary>
        ''' <remarks></remarks>
        Const DATA_RAW_SEPARATOR As String = "~/~"

        ''' <summary>
        ''' Get the Data Raw Text.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetDataRawText() As String

            '  Check the Connection String Separator.
            Dim nSeparator As Integer = Me.DataRow.Item(Data.RoundTripValueDataColumn).IndexOf(DATA_RAW_SEPARATOR)
            ' The raw text is everything after the first "~/~". For example, a column holding
            ' "Server=x~/~<a/>" has the separator at index 8, so the text starts at 8 + 3 = 11 and
            ' is "<a/>". With no separator the raw text is empty. Because the first occurrence
            ' wins, the connection string must not contain "~/~", while the raw text may.
            If (nSeparator = -1) Then Return ""

            '  Return the Data Raw Text.
            Return Me.DataRow.Item(Data.RoundTripValueDataColumn).Substring(nSeparator + DATA_RAW_SEPARATOR.Length)

        End Function

        ''' <summary>
        ''' Set the Data Raw Text.
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub SetDataRawText(ByVal e As String)

            '  Set the Data Raw Text.
            Me.DataRow.Item(Data.RoundTripValueDataColumn) = _
                String.Format("{0}{1}{2}", Me.ConnectionString, DATA_RAW_SEPARATOR, e)

        End Sub

#End Region

    End Class

End Namespace
