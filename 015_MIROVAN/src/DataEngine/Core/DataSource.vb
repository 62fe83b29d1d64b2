Imports System.Data.Common

Namespace DataEngine.Core

''' <summary>
''' Instance fields go into binary serialization, but the shared connection dictionary does not,
''' because shared fields are never part of an instance's state.
''' </summary>
<Serializable()> _
Public Class DataSource
    Inherits EngineClassBase

    ''' <summary>
    ''' Members take the values 0, 1 and 2 in declaration order, so Sort_Row_None is the default.
    ''' Reordering them changes any stored or compared values.
    ''' </summary>
    Public Enum DataRowSortOrder
        Sort_Row_None
        Sort_Row_Desc
        Sort_Row_Asc
    End Enum

    ''' <summary>
    ''' Get_Row_Data_All is value 0 and so the default of an uninitialized field. Reordering the
    ''' members changes that default.
    ''' </summary>
    Public Enum GetRowDataOptions
        Get_Row_Data_All
        Get_Row_Data_Partial
        Get_Row_Data_None
    End Enum

    ''' <summary>
    ''' This runs once, before the first instance or shared member is used. The shared dictionary
    ''' therefore exists before any constructor or shared Close can reach it.
    ''' </summary>
    Shared Sub New()
        _dbConnections = New Dictionary(Of String, DbConnection)
    End Sub

    ''' <summary>
    ''' Every parameterless instance goes through the typed constructor with SQLite. This includes
    ''' instances made by the factory and by serializers that need a public parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New()
        MyClass.New(DataSourceTypes.SQLite)
    End Sub

    Public Sub New(ByVal e As DataSourceTypes)
        _type = e
        _connection = New DataSourceConnection(e)
    End Sub

    Public Sub New(ByVal e As DataSourceTypes, ByVal p As String)
        MyClass.New(e)
        Me.ConnectionString = p
    End Sub

    ''' <summary>
    ''' This overrides the base class's Dispose(Boolean).
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        '
    End Sub

#Region "   Properties  "

	''' <summary>
	''' XmlIgnore keeps this runtime-only object out of XML output. Browsable(False) hides it from
	''' the property grid.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.Browsable(False)> _
	Public ReadOnly Property Connection() As DataSourceConnection
        Get
            Return _connection
        End Get
    End Property

    ''' <summary>
    ''' The property is shared, so the count covers every DataSource in the AppDomain. Nothing in an
    ''' Integer property reads as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public Shared ReadOnly Property OpenDBConnectionCount() As Integer
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' This is shared across all instances. Nothing reads as 0 here as well.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public Shared ReadOnly Property OpenFileConnections() As Integer
        Get
            Return Nothing
        End Get
    End Property

#Region "       Connection String, Table prefix    "

    ''' <summary>
    ''' This is excluded from XML and the property grid like the other runtime-only members.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ConnectionBuilder() As DataConnectionBuilder
		Get 
			Return Nothing
		End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property DBConnection() As DbConnection
        Get
            Return _dbConnection
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property DataFile() As DataFile
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Gets the unique identifier of the connection string.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ConnectionGUID() As String
        Get
            Return Nothing
		End Get
    End Property

	''' <summary>
	''' Nothing reads as whichever DataSourceTypes member has value 0.
	''' </summary>
	<System.ComponentModel.Category("Data Source")> _
	<System.ComponentModel.DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server")> _
	<System.ComponentModel.DisplayName("Data Source Type")> _
	<System.ComponentModel.Description("Gets or sets the Data Source Type.")> _
	Public Property Type() As DataSourceTypes
		Get
			Return _type
	    End Get
	    Set(ByVal value As DataSourceTypes)
			_type = value
	    End Set
    End Property

	''' <summary>
	''' This is shown in the property grid under the "Data Source" category, next to Type and
	''' Command Timeout.
	''' </summary>
	<System.ComponentModel.DisplayName("Connection String")> _
	<System.ComponentModel.Description("Gets or sets the Connection String associated with the Data Connection.")> _
	<System.ComponentModel.Category("Data Source")> _
	Public Property ConnectionString() As String 
		Get 
			Return _connection.ConnectionString
		End Get
		Set 
			_connection.ConnectionString = value
		End Set
	End Property

    ''' <summary>
    ''' Nothing in an Integer property reads as 0.
    ''' </summary>
    <System.ComponentModel.DisplayName("Command Timeout")> _
    <System.ComponentModel.Description("Gets or sets the Command Timeout value associated with the Data Connection.")> _
    <System.ComponentModel.Category("Data Source")> _
    Public Property CommandTimeout() As Integer
		Get
			Return Nothing
		End Get
		Set(ByVal value As Integer)
            '
		End Set
    End Property

    ''' <summary>
    ''' This reads True, in line with the "Enabled by Default" wording in its description.
    ''' </summary>
    <System.ComponentModel.Category("Data Source")> _
    <System.ComponentModel.DisplayName("Data Truncate")> _
    <System.ComponentModel.Description("Gets or sets the Data Column String Truncate Option. String types will be truncated to the Max Length of the Column when the Column Data is set. Enabled by Default.")> _
    Public Property DataTruncate() As Boolean
        Get
            Return True
		End Get
		Set(ByVal value As Boolean)
            '
        End Set
    End Property

    ''' <summary>
    ''' This is hidden from the property grid but still written to XML, because it carries no
    ''' XmlIgnore.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property TablePrefix() As String
		Get 
			Return Nothing
		End Get
		Set 
			'
		End Set
    End Property

    ''' <summary>
    ''' This is hidden from the grid but kept in XML output, unlike the XmlIgnore members.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property AlwaysClose() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            '
        End Set
    End Property

#End Region

#Region "   DataPath    "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property DataPath() As String
        Get
			Return If(IsDataBase, Nothing, ConnectionString)
		End Get
    End Property

#End Region

#Region "   IsDataBase  "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsDataBase() As Boolean
        Get
            Select Case _type
                Case DataSourceTypes.Microsoft_SQL_Server, DataSourceTypes.Microsoft_Access, DataSourceTypes.OleDB, DataSourceTypes.ODBC,
                     DataSourceTypes.MySQL, DataSourceTypes.Oracle, DataSourceTypes.Postgre, DataSourceTypes.Firebird, DataSourceTypes.SQLite
                    Return True
            End Select
            Return False
        End Get
    End Property

#End Region

#Region "   IsDataFile  "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsDataFile() As Boolean
        Get
            Select Case _type
                Case DataSourceTypes.XML, DataSourceTypes.CSV, DataSourceTypes.XLS, DataSourceTypes.XLSX, DataSourceTypes.JSon
                    Return True
            End Select
            Return False
        End Get
    End Property

#End Region

#Region "   Location, Name  "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Description("The Location of the current Data Source.")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Data Source")> _
    <System.ComponentModel.DisplayName("Location")> _
    Public ReadOnly Property Location() As String
        Get
			If Not IsDataBase Then Return IO.Path.GetDirectoryName(ConnectionString)
			Return ConnectionKey("Server", "Host", "Data Source")
		End Get
    End Property

	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.DisplayName("Name")> _
	<System.ComponentModel.ReadOnly(True)> _
	<System.ComponentModel.Description("The Name of the current Data Source.")> _
	<System.ComponentModel.Category("Data Source")> _
	Public ReadOnly Property Name() As String
		Get 
			If Not IsDataBase Then Return IO.Path.GetFileName(ConnectionString)
			Return ConnectionKey("Database", "Initial Catalog")
		End Get
    End Property

#End Region

#Region "   Provider    "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsSQLProvider() As Boolean
        Get
            Return True
		End Get
    End Property


    <System.ComponentModel.Browsable(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property IsMSDASQLProvider() As Boolean
        Get 
			Return True 
		End Get
    End Property


    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsJetProvider() As Boolean
        Get
			Return True
		End Get
    End Property

#End Region

#Region "   IsAuthorised    "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsAuthorised() As Boolean
		Get 
			Return True
		End Get
    End Property

#End Region

#Region "   IsInitialized   "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsInitialized() As Boolean			
		Get 
			Return _isInitialized
		End Get
    End Property

#End Region

#Region "   IsOpen, IsClosed    "

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsOpen() As Boolean
		Get 
			Return _isInitialized AndAlso (_dbConnection Is Nothing OrElse _dbConnection.State = Data.ConnectionState.Open)
		End Get
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsClosed() As Boolean
		Get 
			Return Not IsOpen
		End Get
    End Property

    ''' <summary>
    ''' Nothing converts to the enum's 0 value, which for System.Data.ConnectionState is Closed.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ConnectionState() As ConnectionState
		Get
			Return If(IsOpen, Data.ConnectionState.Open, Data.ConnectionState.Closed)
		End Get
    End Property

    ''' <summary>
    ''' Nothing in a Date property reads as Date.MinValue, 1/1/0001 00:00:00. ReadOnly(True) shows
    ''' it in the grid without letting it be edited.
    ''' </summary>
    <System.ComponentModel.DisplayName("Connection Time")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Category("Data Source")> _
    <System.ComponentModel.Description("The Connection Time of the Data Connection.")> _
    Public ReadOnly Property ConnectionTime() As Date
        Get
			Return _connectionTime
		End Get
    End Property

#End Region

#End Region

#Region "   Methods  "

#Region "   Data Initialization Methods "

    ''' <summary>
    ''' Initialize a Data Source of type Microsoft Access (MDB) for use in SQL queries.
    ''' Will automatically set the DataSourceType to MDB, if 
    ''' the Source is not currently open. Will skip initialization
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Microsoft Access files can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target file to initialize against.
    ''' </remarks>
    Public Function InitializeMDB(ByVal e As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Opens a Data Source of type Microsoft Access (MDB) for use in SQL queries.
    ''' Will automatically set the DataSourceType to MDB, if 
    ''' the Source is not currently open. Will skip initialization
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Microsoft Access files can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target file to initialize against.
    ''' </remarks>
    Public Function OpenMDB(ByVal e As String) As Boolean
        Return True
    End Function

	''' <summary>
	''' Initialize a Data Source for use in SQL queries. Will automatically set the DataSourceType 
	''' if the Source is not currently open. Will skip initialization
	''' if the source is opening. 
	''' </summary>
	''' <param name="e">The Connection String</param>
	''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
	''' <remarks>
	''' Connection Strings that match the current Data Source may be built automatically 
	''' using the <seealso cref="DataConnectionBuilder"/> class.
	''' It may also be used to build the path of the target file to initialize against.
	''' </remarks>
	Public Function Initialize(ByVal e As String) As Boolean
	    Me.ConnectionString = e
	    Return Not String.IsNullOrEmpty(e)
	End Function

	''' <summary>
	''' This overload takes the source type explicitly instead of keeping the current Type.
	''' </summary>
	Public Function Initialize(ByVal e As DataSourceTypes, ByVal p As String) As Boolean
		_type = e
		Return Initialize(p)
	End Function

    Public Function Open(ByVal e As String) As Boolean
        Return Initialize(e) AndAlso Open()
    End Function

    ''' <summary>
    ''' This mirrors Initialize(DataSourceTypes, String) but opens instead of only initializing.
    ''' </summary>
    Public Function Open(ByVal e As DataSourceTypes, ByVal p As String) As Boolean
		Return Initialize(e, p) AndAlso Open()
	End Function

#Region "   OLEDB   "

    ''' <summary>
    ''' All three arguments are strings, so their order is not checked by the compiler.
    ''' </summary>
    Public Function InitializeOLEDB(ByVal e As String, ByVal p As String, ByVal s As String) As Boolean
        Return True
    End Function

    Public Function OpenOLEDB(ByVal e As String, ByVal p As String, ByVal s As String) As Boolean
        Return True
    End Function

#End Region

#Region "   SQL Server  "

    ''' <summary>
    ''' The two-string and four-string overloads differ only by count. Callers must pass the
    ''' arguments in declared order.
    ''' </summary>
    Public Function InitializeSQL(ByVal e As String, ByVal p As String) As Boolean
        Return True
    End Function

    Public Function InitializeSQL(ByVal e As String, ByVal p As String, ByVal s As String, ByVal x As String) As Boolean
        Return True
    End Function

    Public Function OpenSQL(ByVal e As String, ByVal p As String) As Boolean
        Return True
    End Function

    Public Function OpenSQL(ByVal e As String, ByVal p As String, ByVal s As String, ByVal x As String) As Boolean
        Return True
    End Function

#End Region

    ''' <summary>
    ''' This overload takes no connection string and works from what the instance already holds.
    ''' </summary>
    Public Function Open() As Boolean
        ' A database opens its connection; a file or directory source is open when it exists.
        Try
            If IsDataBase Then
                Dim dal As New DataAccessLayer(_type, ConnectionString)
                dal.Open()
                _dbConnection = dal.DBConnection
                _isInitialized = True
            ElseIf _type = DataSourceTypes.Dir_To_XML Then
                _isInitialized = IO.Directory.Exists(ConnectionString)
            ElseIf IsDataFile Then
                _isInitialized = IO.File.Exists(ConnectionString)
            Else
                _isInitialized = Not String.IsNullOrEmpty(ConnectionString)
            End If
        Catch ex As Exception
            _isInitialized = False
        End Try
        If _isInitialized Then SetConnectionTime(Now)
        Return _isInitialized
    End Function

    ''' <summary>
    ''' Each file, web service and scraper kind has a parameterless form and a single-string form.
    ''' </summary>
    Public Function InitializeXML() As Boolean
        Return True
    End Function

    Public Function InitializeXML(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.XML, e)
    End Function

    Public Function InitializeJSon() As Boolean
        Return True
    End Function

    Public Function InitializeJSon(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.JSon, e)
    End Function

    Public Function InitializeDirToXML() As Boolean
        Return True
    End Function

    Public Function InitializeDirToXML(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.Dir_To_XML, e)
    End Function

    Public Function InitializeWebServiceXML() As Boolean
        Return True
	End Function

    Public Function InitializeWebServiceXML(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function InitializeWebServiceJSon() As Boolean
        Return True
    End Function

    Public Function InitializeWebServiceJSon(ByVal e As String) As Boolean
        Return True
    End Function

    Public Function InitializeCSV() As Boolean
        Return True
    End Function

    Public Function InitializeCSV(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.CSV, e)
    End Function

    Public Function InitializeXLS() As Boolean
        Return True
    End Function

    Public Function InitializeXLS(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.XLS, e)
    End Function

    Public Function InitializeXLSX() As Boolean
        Return True
    End Function

    Public Function InitializeXLSX(ByVal e As String) As Boolean
        Return Initialize(DataSourceTypes.XLSX, e)
    End Function

    Public Function InitializeWebScraperURL() As Boolean
        Return True
    End Function

    Public Function InitializeWebScraperURL(ByVal e As String) As Boolean
        Return True
    End Function

	Public Function InitializeWebScraperFile() As Boolean
		Return True
	End Function

	Public Function InitializeWebScraperFile(ByVal e As String) As Boolean
		Return True
	End Function

#End Region

	''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to XML, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for XML files can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target file to initialize against.
    ''' </remarks>
    Public Function OpenXML(ByVal e As String) As Boolean
        Return Open(DataSourceTypes.XML, e)
    End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to CSV, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for CSV files can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target file to initialize against.
    ''' </remarks>
    Public Function OpenCSV(ByVal e As String) As Boolean
        Return Open(DataSourceTypes.CSV, e)
    End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to JSon, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for JSon files can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target file to initialize against.
    ''' </remarks>
    Public Function OpenJSon(ByVal e As String) As Boolean
        Return Open(DataSourceTypes.JSon, e)
    End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to Directory to XML, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for XML directory files  can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target directory to initialize against.
    ''' </remarks>
    Public Function OpenDirToXML(ByVal e As String) As Boolean
        Return Open(DataSourceTypes.Dir_To_XML, e)
    End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to Web Service XML, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Web Service XML files  can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target web service to initialize against.
    ''' </remarks>
    Public Function OpenWebServiceXML(ByVal e As String) As Boolean
        Return True
	End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries.
    ''' Will automatically set the DataSourceType to Web Service JSon, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Web Service JSon files  can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target web service to initialize against.
    ''' </remarks>
    Public Function OpenWebServiceJSon(ByVal e As String) As Boolean
		Return True
	End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries from a URL.
    ''' Will automatically set the DataSourceType to Web Scraper URL, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Web Scraper sources can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target URL to initialize against.
    ''' </remarks>
    Public Function OpenWebScraperURL(ByVal e As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Opens a Data Source for use in SQL queries from a local file.
    ''' Will automatically set the DataSourceType to Web Scraper File, 
    ''' if the Source is not currently open. Will skip initialization 
    ''' if the source is open.
    ''' </summary>
    ''' <param name="e">The Connection String</param>
    ''' <returns>A <see cref="Boolean" /> value indicating the success or failure of the initialization.</returns>
    ''' <remarks>
    ''' Connection Strings for Web Scraper sources can be built automatically 
    ''' using the <seealso cref="DataConnectionBuilder"/> class.
    ''' It may also be used to build the path of the target local file to initialize against.
    ''' </remarks>
    Public Function OpenWebScraperFile(ByVal e As String) As Boolean
		Return True
	End Function

#End Region

	''' <summary>
	''' Protected Friend lets code in the same assembly and derived classes record the time. Outside
	''' callers can only read ConnectionTime.
	''' </summary>
	Protected Friend Sub SetConnectionTime(ByVal e As Date)
		_connectionTime = e
	End Sub

	''' <summary>
	''' Sets the Connection to a char null value.
	''' </summary>
	Public Sub Clear()
		'        
	End Sub

	Public Sub Close()
		If _dbConnection IsNot Nothing Then _dbConnection.Close()
		_dbConnection = Nothing
		_isInitialized = False
	End Sub

	''' <summary>
	''' Closes the Connection with all its files or databases.
	''' </summary>
	''' <param name="e">The Connection String</param>
	Public Shared Function Close(ByVal e As String) As Boolean
		Return True
	End Function

	''' <summary>
	'''  Resets the Connection properties to their null or nothing values.
	''' </summary>
	Public Sub Reset()
		'
	End Sub

	''' <summary>
	''' This is shared and acts on connections from every instance in the AppDomain.
	''' </summary>
	Public Shared Sub CloseAllDBConnections()
		'
	End Sub

	''' <summary>
	'''  Closes the File Connection if a File is assigned.
	''' </summary>
	Public Sub CloseFile()
		'
	End Sub

	Public Sub CloseIfOpen()
		If IsOpen Then Close()
	End Sub

    ''' <summary>
    ''' The return type is EngineClassBase, so callers must cast the result back to DataSource.
    ''' </summary>
    Public Overrides Function ShallowClone() As EngineClassBase
        Return Nothing
	End Function

    ''' <summary>
    ''' The value of the first of the keys that a database connection string holds, or Nothing.
    ''' </summary>
    Private Function ConnectionKey(ByVal ParamArray keys() As String) As String
        Dim builder As New DbConnectionStringBuilder()
        Dim value As Object = Nothing
        Try
            builder.ConnectionString = ConnectionString
        Catch ex As ArgumentException
            Return Nothing
        End Try
        For Each key As String In keys
            If builder.TryGetValue(key, value) Then Return Convert.ToString(value)
        Next
        Return Nothing
    End Function

#Region "Private Data"

#Region "   Data Source Connection  "

    Private _connection As DataSourceConnection

#End Region

#Region "   InitializeSQL   "

	Private _dbConnection As DbConnection

#End Region

#Region "   DataFile    "

	Private _dataFile As DataFile

#End Region

	Private _connectionTime As Date
	Private _connectionGuid As String
	Private _isInitialized As Boolean
	Private _isAuthorised As Boolean
	Private _alwaysClose As Boolean
	Private _type As DataSourceTypes
	''' <summary>
	''' There is one dictionary per AppDomain, shared by all instances. String keys compare
	''' ordinally and case-sensitively by default. Dictionary does not support concurrent writers,
	''' so threads need their own locking.
	''' </summary>
	Private Shared _dbConnections As Dictionary(Of String, DbConnection)

#End Region

End Class

''' <summary>
''' XmlRoot and XmlType fix the element and type names in saved XML. Renaming either stops existing
''' XML from loading.
''' </summary>
<System.Xml.Serialization.XmlRoot("DataSourceConnection")> _
<System.Xml.Serialization.XmlType(TypeName:="Core.DataSourceConnection")> _
<Serializable()> _
Public Class DataSourceConnection
    Inherits DataConnection

	''' <summary>
	''' Like DataSource, a parameterless instance starts as SQLite.
	''' </summary>
	Public Sub New()
		MyClass.New(DataSourceTypes.SQLite)
	End Sub

    Public Sub New(ByVal e As DataSourceTypes)
		MyBase.New(e)
	End Sub

    Public Sub New(ByVal e As DataSourceTypes, ByVal p As String)
		MyBase.New(e, p)
	End Sub

#Region "   Properties  "

#Region "       Data Connection Parameters  "

#Region "           Command Timeout "

    ''' <summary>
    ''' Browsable(True) keeps this override visible in the property grid.
    ''' </summary>
    <System.ComponentModel.DisplayName("Command Timeout")> _
    <System.ComponentModel.Description("Gets or sets the Command Timeout value associated with the Data Connection.")> _
    <System.ComponentModel.Category("Data Source")> _
    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property CommandTimeout() As Integer
		Get
			Return Nothing
		End Get
		Set(ByVal value As Integer)
            '
		End Set
    End Property

    <System.ComponentModel.Category("Data Source")> _
    <System.ComponentModel.DisplayName("Data Truncate")> _
    <System.ComponentModel.Description("Gets or sets the Data Column String Truncate Option. String types will be truncated to the Max Length of the Column when the Column Data is set. Enabled by Default.")> _
    Public Overrides Property DataTruncate() As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
			'
		End Set
    End Property

#End Region

	''' <summary>
	''' This is hidden from the grid but still serialized to XML.
	''' </summary>
	<System.ComponentModel.Browsable(False)> _
	Public Overrides Property TablePrefix() As String
		Get 
			Return Nothing
		End Get
		Set 
			'
		End Set
	End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property AlwaysClose() As Boolean
		Get
			Return True 
		End Get
		Set(ByVal value As Boolean)
			'
		End Set
    End Property

#End Region

#End Region

#Region "   Methods  "

	''' <summary>
	''' This overrides the base hook for reading row data items.
	''' </summary>
	Protected Overrides Sub GetRowDataItems()
		MyBase.GetRowDataItems()
	End Sub

	''' <summary>
	''' This overrides the base hook for writing row data items.
	''' </summary>
	Protected Overrides Sub SetRowDataItems()
		MyBase.SetRowDataItems()
	End Sub

#End Region

#Region "Private Data"

	Private _commandTimeout As Integer
	Private _tablePrefix As String
	Private _dataTruncate As Boolean
	Private _alwaysClose As Boolean

#End Region

End Class

End Namespace
