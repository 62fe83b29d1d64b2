Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataEngine.Core

    ''' <summary>
    ''' Serializable Object for Data Connection Settings.
    ''' </summary>
    <Serializable(), XmlType("Core.DataConnection"), XmlRoot("DataConnection")> _
    Public Class DataConnection : Inherits EngineDataClassBase

        Private sDSN As String
        Private sServerName As String
        Private sDSType As DataSourceTypes
        Private sCryptConnection As Boolean
        Private sDBName As String
        Private sDBConnection As String
        Private ConnectionText As String
        Private DbConnBuilder As DataConnectionBuilder


        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New(ByVal connectionInfo As DataSourceTypes)
            ' There is no explicit MyBase.New here, so Visual Basic calls the base parameterless
            ' constructor before SetDBConnection runs.
            SetDBConnection(connectionInfo)
        End Sub


        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New(ByVal connectionInfo As DataSourceTypes, ByVal connectionParams As String)
            SetDBConnection(connectionInfo, connectionParams)
        End Sub


        ''' <summary>
        ''' Gets or Sets the Connection Builder for the Data Connection.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Property Builder As DataConnectionBuilder
            Get
                Return DbConnBuilder
            End Get
            Set(ByVal e As DataConnectionBuilder)
                DbConnBuilder = e
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source Name for the Data Connection.
        ''' </summary>
        <Category("Data Source"), Description("Gets or sets the Data Source Name associated with the Data Connection."), _
         DisplayName("Name")>
        Public Overridable Property DataSourceName As String
            Get
                Return sDSN
            End Get
            Set(ByVal aDSN As String)
                sDSN = aDSN
                ' DataSetting is filled through the getter, so an override of DataSourceName
                ' decides the value copied into DataSetting.
                DataSetting = DataSourceName
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source Type for the Data Connection.
        ''' </summary>
        <Category("Data Source"), DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server"),
        Description("Gets or sets the Data Source Type for the Data Connection."),
         DisplayName("Data Source Type")>
        Public Property DataSourceType As DataSourceTypes
            Get
                Return sDSType
            End Get
            Set(ByVal dst As DataSourceTypes)
                sDSType = dst
                ' A connection made without a type (as the XML reader makes it) gets its Builder
                ' here. The base DbSourceType is updated first either way.
                DbSourceType = sDSType
                If Builder Is Nothing Then Builder = New DataConnectionBuilder()
                Builder.DataSourceType = sDSType
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Server Name for the Data Connection.
        ''' </summary>
        <Category("Data Connection"), Description("The Name of the Data Server or Data Source used in the Connection String."), _
        DisplayName("Data Server Name"), [ReadOnly](True)>
        Public Property DataServerName As String
            Get
                Return sServerName
            End Get
            Set(ByVal dsn As String)
                sServerName = dsn
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Database Name for the Data Connection.
        ''' </summary>
        <Category("Data Connection"), Description("The Database to be used in the Data Connection."),
         DisplayName("Database Name"), [ReadOnly](True)>
        Public Property DatabaseName() As String
            Get
                Return sDBName
            End Get
            Set(ByVal dbname As String)
                sDBName = dbname
                DataCatalog = sDBName
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Property for Encrypting the Connection String for the Data Connection.
        ''' </summary>
        <Category("Data Source"), _
        Description("Gets or sets the option to Encrypt the Connection String for Security."), _
        DisplayName("Encrypt Connection String")>
        Public Property EncryptConnectionString As Boolean
            Get
                Return sCryptConnection
            End Get
            Set(ByVal encrypt As Boolean)
                sCryptConnection = encrypt
            End Set
        End Property


        ''' <summary>
        ''' Returns the Connection String for the Data Connection.
        ''' </summary>
        <Category("Data Source"), DisplayName("Connection String"), XmlIgnore(),
         Description("Gets or sets the Connection String associated with the Data Connection.")>
        Public Overridable Property ConnectionString As String
            Get
                Return DbConnection
            End Get
            Set(ByVal sConn As String)
                DbConnection = sConn
                ' sDBConnection keeps the last value set here, and ClearConnectionString restores
                ' it into DbConnection.
                sDBConnection = DbConnection
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the Connection String Element for the Data Connection.
        ''' </summary>
        <XmlElement("ConnectionString"), Browsable(False)>
        Public Property DataSourceConnectionText() As String
            Get
                ' This text is serialized under the ConnectionString element but is a separate
                ' field. It is never copied to or from DbConnection.
                Return ConnectionText
            End Get
            Set(ByVal sConn As String)
                ConnectionText = sConn
            End Set
        End Property


        ''' <summary>
        ''' Gets the User ID for the Data Connection.
        ''' </summary>
        <Category("Data Connection"), Description("The User ID of the Security Credentials for the Data Connection."),
         DisplayName("User ID"), [ReadOnly](True)>
        Public ReadOnly Property UserID() As String
            Get
                Return DBUserID
            End Get
        End Property


        ''' <summary>
        ''' Gets the User Password for the Data Connection.
        ''' </summary>
        <Category("Data Connection"), Description("The Password of the Security Credentials for the Data Connection."),
         DisplayName("User Password"), [ReadOnly](True), PasswordPropertyText(True)>
        Public ReadOnly Property UserPassword() As String
            Get
                Return DBUserPassword
            End Get
        End Property


        ''' <summary>
        ''' Gets the Validity of the Data Connection.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsValid() As Boolean
            Get
                Return DbConnValid
            End Get
        End Property


        ''' <summary>
        ''' Gets the Data Connection Settings 
        ''' </summary>
        Public Overridable Function GetDataName() As String
            ' This returns DataSetting, which follows DataSourceName unless a
            ' row load has set it directly.
            GetDataName = DataSetting
        End Function


        ''' <summary>
        ''' Outputs a List of the Data Connection Properties and Values.
        ''' </summary>
        Protected Overrides Sub GetRowDataItems()
            ' The keys come from NameOf, so renaming a property renames its key. SetRowDataItems
            ' reads the same keys and must be kept in step.
            Items.Add(NameOf(DataSourceName), sDSN)
            Items.Add(NameOf(DataSourceType), GetDBTypeName())
            Items.Add(NameOf(DataServerName), sServerName)
            Items.Add(NameOf(DatabaseName), sDBName)
            Items.Add(NameOf(UserID), UserID)
            Items.Add(NameOf(UserPassword), UserPassword)
            Items.Add(NameOf(ConnectionString), DbConnection)

            Items.Add(NameOf(DataName), DataName)
            Items.Add(NameOf(DataSetting), DataSetting)
            Items.Add(NameOf(DataUser), DataUser)
            Items.Add(NameOf(DataPassword), DataPassword)
            Items.Add(NameOf(DataCatalog), DataCatalog)
        End Sub


        ''' <summary>
        ''' Updates the Data Row Values for the Data Connection.
        ''' </summary>
        Protected Overrides Sub SetRowDataItems()
            ' DatabaseName is applied before DataCatalog, so the row value for DataCatalog
            ' replaces the copy DatabaseName writes. sDBName keeps the DatabaseName value.
            DatabaseName = GetRowDataValue(NameOf(DatabaseName), DatabaseName)
            ' Going through the property also updates sDBConnection, so loading a row changes what
            ' ClearConnectionString restores.
            ConnectionString = GetRowDataValue(NameOf(ConnectionString), ConnectionString)

            DataServerName = GetRowDataValue(NameOf(DataServerName), DataServerName)
            DataName = GetRowDataValue(NameOf(DataName), DataName)
            ' Only DataSetting is updated here. sDSN, and so DataSourceName, keeps its old value.
            DataSetting = GetRowDataValue(NameOf(DataSetting), DataSetting)
            DataUser = GetRowDataValue(NameOf(DataUser), DataUser)
            DataPassword = GetRowDataValue(NameOf(DataPassword), DataPassword)
            DataCatalog = GetRowDataValue(NameOf(DataCatalog), DataCatalog)
        End Sub


        ''' <summary>
        ''' Clears the Connection String for the current Data Connection.
        ''' </summary>
        Public Sub ClearConnectionString()
            clsDBConnection = Nothing
            ' This restores the value last given through ConnectionString. If that property was
            ' never set, DbConnection becomes Nothing.
            DbConnection = sDBConnection
        End Sub


    End Class


End Namespace
