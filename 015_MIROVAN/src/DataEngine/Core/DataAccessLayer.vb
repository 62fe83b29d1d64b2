Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace DataEngine.Core
    ''' <summary>
    ''' Holds the connection, command and query settings for one data source. The class is
    ''' NotInheritable, so changes in behaviour belong here and not in a subclass. Most settings are
    ''' stored exactly as given, with no range or null checks.
    ''' </summary>
    Public NotInheritable Class DataAccessLayer
        Inherits EngineClassBase

#Region " CLASS MEMBERS "

        ''' <summary>
        ''' This field starts at the enum's zero value. The DefaultValue attribute on DataSourceType
        ''' only tells designers and serializers which value counts as the default. It does not set
        ''' this field.
        ''' </summary>
        Private m_DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
        Private m_DBConnection As System.Data.Common.DbConnection
        Private m_DataCommand As System.Data.Common.DbCommand

        Private m_ConnectionString As String
        Private m_CommandText As String
        Private m_TableName As String

        ''' <summary>
        ''' RowLimit and CommandTimeout both start at 0. The RowLimit documentation defines 0 as no
        ''' limit.
        ''' </summary>
        Private m_RowLimit As Integer
        Private m_CommandTimeout As Integer
        ''' <summary>
        ''' RowsRead and RowsAffected are exposed read-only, so only this class can update them.
        ''' </summary>
        Private m_RowsRead As Integer
        Private m_RowsAffected As Integer
        Private m_ReadCancelled As Boolean

#End Region

#Region " CONSTRUCTOR "

        ''' <summary>
        ''' Constructs a New Instance of the Data Access Layer
        ''' </summary>
        Public Sub New()
            ' The other constructors make the same parameterless base call implicitly.
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Constructs a New Instance of the Data Access Layer
        ''' with the Underlying Data Command specified.
        ''' </summary>
        ''' <param name="DbCommand">
        ''' The Database Query Command associated with this instance.
        ''' </param>
        Public Sub New(ByVal DbCommand As System.Data.Common.DbCommand)

            Me.DataCommand = DbCommand
            If Not DbCommand Is Nothing Then Me.m_DBConnection = DbCommand.Connection

        End Sub

        ''' <summary>
        ''' Constructs a New Instance of the Data Access Layer
        ''' with the underlying Connection String specified.
        ''' The Engine will automatically create and open a 
        ''' the Database connection to the required Data Source.
        ''' </summary>
        ''' <param name="ConnectionString">
        ''' The database Connection String.
        ''' </param>
        Public Sub New(ByVal ConnectionString As String)

            ' This goes through the property rather than the field, so any rule later added to the
            ' setter also applies here.
            Me.ConnectionString = ConnectionString

        End Sub


        ''' <summary>
        ''' Constructs a New Instance of the Data Access Layer
        ''' for the specified Data Source Type and underlying 
        ''' Connection String.
        ''' The Engine will automatically create and open a 
        ''' the Database connection to the required Data Source.
        ''' </summary>
        ''' <param name="DataSourceType">
        ''' Specifies the Data Source Type for this connection.
        ''' </param>
        ''' <param name="ConnectionString">
        ''' Specifies the Database Connection String.
        ''' </param>
        Public Sub New(ByVal DataSourceType As DataSourceTypes, ByVal ConnectionString As String)

            Me.DataSourceType = DataSourceType
            Me.ConnectionString = ConnectionString

        End Sub

#End Region

#Region "METHODS"

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The base class is disposed before this class's own block runs. Anything added under
            ' If disposing runs after the base has released its resources and must not depend on
            ' them.
            MyBase.Dispose(disposing)

            ' Only objects held by this instance should be released here. When disposing is False
            ' the call comes from a finalizer, and other managed objects may already be collected.
            If disposing Then

            End If

        End Sub

#End Region

#Region "PROPERTIES"

        ''' <summary>
        ''' Gets or sets the Data Source Type associated with the Data Connection.
        ''' </summary>
        <System.ComponentModel.Description("Gets or sets the Data Source Type associated with the Data Connection.")> _
        <System.ComponentModel.DisplayName("Data Source Type")> _
        <System.ComponentModel.Category("Data Source")> _
        <System.ComponentModel.DefaultValue(GetType(MIROVAN.DataEngine.Core.DataSourceTypes), "Microsoft SQL Server")> _
        Public Property DataSourceType As MIROVAN.DataEngine.Core.DataSourceTypes
            Get
                Return Me.m_DataSourceType

            End Get
            Set(ByVal value As MIROVAN.DataEngine.Core.DataSourceTypes)

                ' There is no range check, so a numeric value cast to the enum is stored even if
                ' no member has that value.
                Me.m_DataSourceType = value

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Connection String associated with the Data Connection.
        ''' </summary>
        <System.ComponentModel.DisplayName("Connection String")> _
        <System.ComponentModel.Category("Data Source")> _
        <System.ComponentModel.Description("Gets or sets the Connection String associated with the Data Connection.")> _
        Public Property ConnectionString() As String
            Get

                Return Me.m_ConnectionString

            End Get
            Set(ByVal value As String)

                ' Nothing and empty strings are stored as given.
                Me.m_ConnectionString = value

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Command Timeout associated with the Data Connection.
        ''' </summary>
        <System.ComponentModel.DisplayName("Command Timeout")> _
        <System.ComponentModel.Category("Data Connection")> _
        <System.ComponentModel.Description("Gets or sets the Command Timeout associated with the Data Connection.")> _
        Public Property CommandTimeout() As Integer
            Get
                Return Me.m_CommandTimeout

            End Get
            Set(ByVal value As Integer)

                ' The value is only kept in this field. It is not copied to DataCommand here, so
                ' setting it does not change a command that is already assigned.
                Me.m_CommandTimeout = value

            End Set
        End Property

        ''' <summary>
        ''' The Data Command Text to Execute against the Data Source.
        ''' </summary>
        ''' <value>String</value>
        <System.ComponentModel.Category("Data Query")> _
        <System.ComponentModel.Description("The Data Command Text to Execute against the Data Source.")> _
        <System.ComponentModel.ReadOnly(True)> _
        <System.ComponentModel.DisplayName("Command Text")> _
        Public Property CommandText() As String
            Get
                Return Me.m_CommandText

            End Get

            Set(ByVal value As String)
                ' The ReadOnly attribute only locks this value in a property grid. Code can still
                ' set it through this setter. This value is separate from DataCommand.CommandText.
                Me.m_CommandText = value

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Table Name associated with the Data Query Command.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Public Property TableName As String
            Get
                ' XmlIgnore keeps this value out of XmlSerializer output, so after XML
                ' deserialization it is Nothing until set again.
                Return Me.m_TableName

            End Get

            Set(ByVal value As String)
                Me.m_TableName = value

            End Set
        End Property

        ''' <summary>
        ''' The maximum number of Data Rows to return in the Data Query Result.
        ''' Zero specifies there is no Limit.
        ''' </summary>
        ''' <value>Integer</value>
        <System.ComponentModel.Category("Data Query")> _
        <System.ComponentModel.Description("The maximum number of Data Rows to return in the Data Query Result. Zero specifies there is no Limit.")> _
        <System.ComponentModel.DisplayName("Row Limit")> _
        Public Property RowLimit() As Integer
            Get
                Return Me.m_RowLimit

            End Get

            Set(ByVal value As Integer)
                ' Negative values are stored as given. Only 0 has a documented meaning.
                Me.m_RowLimit = value

            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the Database Query Command associated with this instance.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public Property DataCommand() As System.Data.Common.DbCommand
            Get
                Return Me.m_DataCommand

            End Get

            Set(ByVal value As System.Data.Common.DbCommand)
                ' Parameters and ClearCommand both read this field. Replacing the command changes
                ' what they work on, and setting Nothing makes Parameters return Nothing and
                ' ClearCommand throw.
                Me.m_DataCommand = value

            End Set
        End Property

        ''' <summary>
        ''' Gets the Database Connection used to Access the Data Source.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property DBConnection() As System.Data.Common.DbConnection
            Get
                Return Me.m_DBConnection

            End Get
        End Property

        ''' <summary>
        ''' Gets the Parameters associated with the current Database Command.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Parameters() As IDataParameterCollection
            Get
                ' With no command set this returns Nothing, not an empty collection. Callers must
                ' check before adding to it or enumerating it.
                If Not Me.m_DataCommand Is Nothing Then
                    ' This is the command's own collection, so changes made through it go straight
                    ' to DataCommand.
                    Return Me.m_DataCommand.Parameters
                Else
                    Return Nothing
                End If

            End Get
        End Property

        ''' <summary>
        ''' Gets the Number of Rows Read during the last Data Access Process.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property RowsRead() As Integer
            Get
                Return Me.m_RowsRead

            End Get
        End Property

        ''' <summary>
        ''' Gets the Number of Rows changed by the last SQL Statement executed.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Public ReadOnly Property RowsAffected() As Integer
            Get
                Return Me.m_RowsAffected

            End Get
        End Property

        ''' <summary>
        ''' Read Cancelled.
        ''' </summary>
        ''' <value>True if Data Read is cancelled; otherwise returns false.</value>
        ''' <returns>True / False.</returns>
        <System.ComponentModel.Browsable(False)> _
        <XmlIgnore()> _
        Public Property ReadCancelled() As Boolean
            Get
                Return Me.m_ReadCancelled

            End Get

            Set(ByVal value As Boolean)

                ' The requested value passes through XmlReadConfigureEventArgs, and the field
                ' stores whatever args.ReadCancelled reports. The stored flag is therefore not
                ' guaranteed to equal the value that was set. The second constructor argument is
                ' always False here.
                Dim args As New MIROVAN.DataEngine.Core.Events.XmlReadConfigureEventArgs(value, False)

                Me.m_ReadCancelled = args.ReadCancelled

            End Set
        End Property

#End Region

#Region "TSQL METHODS"

        ''' <summary>
        ''' Cancel the Execution of the initalized Database Command.
        ''' </summary>
        Public Sub CancelRead()

            ' This uses the property rather than the field, so cancelling takes the same path as
            ' setting ReadCancelled from outside.
            Me.ReadCancelled = True

        End Sub

        ''' <summary>
        ''' Executes the initalized Transaction Script, and returns the associated Data Reader.
        ''' </summary>
        Public Function ExecuteReader() As System.Data.IDataReader

            Me.Open()
            Return Me.m_DataCommand.ExecuteReader()

        End Function

        ''' <summary>
        ''' Executes the supplied Command Text, and creates and Returns the corresponding Data Reader.
        ''' </summary>
        ''' <param name="sqlStatement">Specifies the Command Text to Execute.</param>
        Public Function ExecuteReader(ByVal sqlStatement As String) As System.Data.IDataReader

            Me.CommandText = sqlStatement
            Return Me.ExecuteReader()

        End Function

        ''' <summary>
        ''' Executes the Current Command and Returns the First Column in the First Row.
        ''' </summary>
        Public Function ExecuteScalar() As Object

            Me.Open()
            Return Me.m_DataCommand.ExecuteScalar()

        End Function

        Public Function ExecuteScalar(ByVal sqlStatement As String) As Object

            Me.CommandText = sqlStatement
            Return Me.ExecuteScalar()

        End Function

#End Region

#Region "TSQL EXECUTE BEGIN METHODS"

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteDataSet(ByVal callback As AsyncCallback, ByVal stateObject As Object, ByVal behavior As CommandBehavior) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteDataSet() As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteDataSet(ByVal sqlStatement As String) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteDataSet(ByVal callback As AsyncCallback, ByVal stateObject As Object) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteDataSet(ByVal behavior As CommandBehavior) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Asynchronously returns the result of a BeginExecuteDataSet method call.
        ''' </summary>
        ''' <param name="asyncResult">
        ''' Specifies the result of a call to BeginExecuteDataSet 
        ''' </param>
        ''' <returns>Returns a Data Set.</returns>
        Public Function EndExecuteDataSet(ByVal asyncResult As IAsyncResult) As DataSet

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteReader(ByVal callback As AsyncCallback, ByVal stateObject As Object, ByVal behavior As CommandBehavior) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteReader() As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteReader(ByVal sqlStatement As String) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteReader(ByVal callback As AsyncCallback, ByVal stateObject As Object) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of data.
        ''' </summary>
        Public Function BeginExecuteReader(ByVal behavior As CommandBehavior) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Returns final post data, status, and derived data of a BeginExecuteReader statement 
        ''' </summary>
        Public Function EndExecuteReader(ByVal asyncResult As System.IAsyncResult) As System.Data.Common.DbDataReader

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of a non-query statement.
        ''' </summary>
        Public Function BeginExecuteNonQuery(ByVal callback As AsyncCallback, ByVal stateObject As Object) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of a non-query statement.
        ''' </summary>
        Public Function BeginExecuteNonQuery() As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Begins an asynchronous execution of a non-query statement.
        ''' </summary>
        Public Function BeginExecuteNonQuery(ByVal sqlStatement As String) As IAsyncResult

            Return Nothing

        End Function

        ''' <summary>
        ''' Asynchronously returns the result of a BeginExecuteNonQuery statement.
        ''' </summary>
        Public Function EndExecuteNonQuery(ByVal asyncResult As IAsyncResult) As Integer

            Return Nothing

        End Function

#End Region

#Region "TSQL EXECUTE METHODS"

        ''' <summary>
        ''' Executes the Initialized Transaction Script.
        ''' </summary>
        Public Function ExecuteNonQuery() As Integer

            Me.Open()
            Me.m_RowsAffected = Me.m_DataCommand.ExecuteNonQuery()
            Return Me.m_RowsAffected

        End Function

        Public Function ExecuteNonQuery(ByVal sqlStatement As String) As Integer

            Me.CommandText = sqlStatement
            Return Me.ExecuteNonQuery()

        End Function

        ''' <summary>
        ''' Executes the Initialized Transaction Script, and returns the associated Data Reader.
        ''' </summary>
        Public Function ExecuteDataSet() As Data.DataSet

            Dim ds As New Data.DataSet
            Dim dt As New Data.DataTable(If(String.IsNullOrEmpty(Me.m_TableName), "Table", Me.m_TableName))
            Me.m_RowsRead = 0
            Using dr As System.Data.IDataReader = Me.ExecuteReader()
                ' The reader's columns become the table's columns; rows stop at RowLimit when it is set.
                For i As Integer = 0 To dr.FieldCount - 1
                    dt.Columns.Add(dr.GetName(i), dr.GetFieldType(i))
                Next
                While dr.Read() AndAlso Not Me.m_ReadCancelled AndAlso (Me.m_RowLimit <= 0 OrElse Me.m_RowsRead < Me.m_RowLimit)
                    Dim values(dr.FieldCount - 1) As Object
                    dr.GetValues(values)
                    dt.Rows.Add(values)
                    Me.m_RowsRead += 1
                End While
                Me.m_RowsAffected = dr.RecordsAffected
            End Using
            ds.Tables.Add(dt)
            ds.AcceptChanges()
            Return ds

        End Function

        ''' <summary>
        ''' Executes the supplied Command Text, and creates and Returns the corresponding Data Reader.
        ''' </summary>
        ''' <param name="sqlStatement">Specifies the Command Text to Execute.</param>
        Public Function ExecuteDataSet(ByVal sqlStatement As String) As Data.DataSet

            Me.CommandText = sqlStatement
            Return Me.ExecuteDataSet()

        End Function

#End Region

#Region "TSQL PARAMETER METHODS"

        ''' <summary>
        ''' Add a new Parameter with no specified Type.
        ''' </summary>
        ''' <param name="parameterName">Specifies the name of the Parameter to be added to the collection.</param>
        ''' <param name="value">Specifies the Value of the Parameter to be added to the Collection. Use DBNull.Value to indicate a null value.</param>
        Public Sub AddParameter(ByVal parameterName As String, ByVal value As Object)

            Me.Open()
            Dim p As System.Data.Common.DbParameter = Me.m_DataCommand.CreateParameter()
            p.ParameterName = parameterName
            p.Value = If(value Is Nothing, DBNull.Value, value)
            Me.m_DataCommand.Parameters.Add(p)

        End Sub

        ''' <summary>
        ''' Adds a Parameter directly to the ParameterCollection specifying the source column, the parameter type and other parameters.
        ''' </summary>
        ''' <param name="value">Specifies the new IDbDataParameter to add to the Parameters collection.</param>
        Public Sub AddParameter(ByVal value As System.Data.IDataParameter)

            Me.Open()
            Me.m_DataCommand.Parameters.Add(value)

        End Sub

#End Region

#Region "METHODS "

        ''' <summary>
        ''' Opens a Database Connection to the Default Data Source.
        ''' </summary>
        Public Sub Open()

            If Me.m_DBConnection Is Nothing Then Me.SetConnectionInstance()
            If Me.m_DBConnection.State <> ConnectionState.Open Then Me.m_DBConnection.Open()
            If Me.m_DataCommand Is Nothing Then Me.SetProviderInstance()
            If Not String.IsNullOrEmpty(Me.m_CommandText) Then Me.m_DataCommand.CommandText = Me.m_CommandText
            If Me.m_CommandTimeout > 0 Then Me.m_DataCommand.CommandTimeout = Me.m_CommandTimeout

        End Sub

        Private Sub SetProviderInstance()

            Me.m_DataCommand = Me.m_DBConnection.CreateCommand()

        End Sub

        ''' <summary>
        ''' Creates a new instance of the Connection.
        ''' </summary>
        Private Sub SetConnectionInstance()

            Select Case Me.m_DataSourceType
                Case DataSourceTypes.Postgre
                    Me.m_DBConnection = New Npgsql.NpgsqlConnection(Me.m_ConnectionString)
                Case DataSourceTypes.MySQL
                    Me.m_DBConnection = New MySql.Data.MySqlClient.MySqlConnection(Me.m_ConnectionString)
                Case DataSourceTypes.Microsoft_SQL_Server
                    Me.m_DBConnection = New SqlConnection(Me.m_ConnectionString)
                Case Else
                    Throw New NotSupportedException("The Data Source Type " & Me.m_DataSourceType.ToString & " has no Database Provider.")
            End Select

        End Sub

        ''' <summary>
        ''' Clears the Database Command.
        ''' </summary>
        Public Sub ClearCommand()

            ' DataCommand must be set, or this line throws NullReferenceException. Only the
            ' command's text and parameters are reset. The command object, its connection and this
            ' class's own CommandText value are left as they are.
            Me.DataCommand.CommandText = ""
            ' Clearing the parameters lets the same command object be reused for a new statement
            ' without values carried over from the previous one.
            Me.DataCommand.Parameters.Clear()

        End Sub

        ''' <summary>
        ''' Closes the Database Connection.
        ''' </summary>
        Public Overloads Sub Close()

            If Not Me.m_DBConnection Is Nothing Then Me.m_DBConnection.Close()

        End Sub

        ''' <summary>
        ''' Executes the given Sql statement, and returns the result in an Asynchronous Result Object.
        ''' </summary>
        ''' <param name="sqlStatement">Specifies the Command Text to Execute against the given Data Source.</param>
        Public Function ExecuteAsync(ByVal sqlStatement As String) As DataSet

            Return Me.ExecuteDataSet(sqlStatement)

        End Function

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Executes the initalized Data Command, and returns the associated Data Set.
        ''' </summary>
        ''' <remarks>
        ''' Data Returned from the Database is Returned inside a single DataTable, 
        ''' at position zero (0) in the resultant DataSet's DataTableCollection (i.e. DataSet.Tables(0)).
        ''' </remarks>
        Public Function ExecuteAsync() As DataSet

            Return Me.ExecuteDataSet()

        End Function

#End Region

    End Class
End Namespace
