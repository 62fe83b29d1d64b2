Imports System.ComponentModel
Imports System.Data.Common
Imports System.Xml.Serialization

Namespace DataEngine.Core

    ''' <summary>
    ''' The base of the data engine's data classes: a record of a data source table. A class puts
    ''' its record's values in Items (GetRowDataItems) and reads them back from its current data
    ''' row through GetRowDataValue (SetRowDataItems); it keeps the data connection it reads the
    ''' record through (source type, connection string, data name, setting, user, password and
    ''' catalog) and its data source.
    ''' </summary>
    <Serializable()>
    Public MustInherit Class EngineDataClassBase
        Inherits EngineClassBase

        ''' <summary>
        ''' How a data class loads its data.
        ''' </summary>
        <Serializable()>
        Public Class DataLoadOptions
            ''' <summary>
            ''' Whether a missing data file is passed over instead of failing the load.
            ''' </summary>
            Public Property IgnoreNoFileFound As Boolean
        End Class

        ''' <summary>
        ''' The name of the data table the class's records are kept in.
        ''' </summary>
        Protected m_strTableName As String

        ''' <summary>
        ''' The data row of the current record.
        ''' </summary>
        <NonSerialized()> Protected pRowData As DataRow

        ''' <summary>
        ''' The open connection of the data source, when one is open.
        ''' </summary>
        <NonSerialized()> Protected clsDBConnection As DbConnection

        <NonSerialized()> Private _dataSource As DataSource
        Private ReadOnly _items As New Dictionary(Of String, Object)
        Private _loadOptions As New DataLoadOptions
        Protected _ID As Integer
        Protected _GUID As String
        Private _commandTimeout As Integer
        Private _dataTruncate As Boolean = True
        Private _tablePrefix As String
        Private _dbSourceType As DataSourceTypes
        Private _dbConnection As String
        Private _dataName As String
        Private _dataSetting As String
        Private _dataUser As String
        Private _dataPassword As String
        Private _dataCatalog As String

        Public Sub New()
            MyBase.New()
        End Sub

#Region "Record"

        <Browsable(False), XmlAttribute()>
        Public Overridable Property ID As Integer
            Get
                Return _id
            End Get
            Set(ByVal value As Integer)
                _id = value
            End Set
        End Property

        <Browsable(False), XmlAttribute()>
        Public Overridable Property GUID As String
            Get
                Return _guid
            End Get
            Set(ByVal value As String)
                _guid = value
            End Set
        End Property

        ''' <summary>
        ''' The record's values by name, as GetRowDataItems gives them.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Protected ReadOnly Property Items As Dictionary(Of String, Object)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>
        ''' Puts the record's values in Items.
        ''' </summary>
        Protected Overridable Sub GetRowDataItems()
        End Sub

        ''' <summary>
        ''' Sets the record's values from the current data row.
        ''' </summary>
        Protected Overridable Sub SetRowDataItems()
        End Sub

        ''' <summary>
        ''' The value of the named column in the current data row, converted to the value's type;
        ''' the current value when there is no row, no such column or the column is empty.
        ''' </summary>
        Protected Function GetRowDataValue(Of T)(ByVal name As String, ByVal current As T) As T
            If pRowData Is Nothing OrElse Not pRowData.Table.Columns.Contains(name) Then Return current
            Dim value As Object = pRowData(name)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return current
            Return DirectCast(Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(value, GetType(T)), T)
        End Function

        ''' <summary>
        ''' Adds to the current row's table a column for each of the record's values that it does
        ''' not have yet; False when there is no current row.
        ''' </summary>
        Protected Overridable Function CreateDataColumns() As Boolean
            If pRowData Is Nothing Then Return False
            Items.Clear()
            GetRowDataItems()
            For Each item As KeyValuePair(Of String, Object) In Items
                If Not pRowData.Table.Columns.Contains(item.Key) Then
                    pRowData.Table.Columns.Add(item.Key, If(item.Value Is Nothing, GetType(String), item.Value.GetType()))
                End If
            Next
            Return True
        End Function

#End Region

#Region "Loading"

        <Browsable(False), XmlIgnore()>
        Public Property LoadOptions As DataLoadOptions
            Get
                Return _loadOptions
            End Get
            Set(ByVal value As DataLoadOptions)
                _loadOptions = value
            End Set
        End Property

        ''' <summary>
        ''' Whether the data file at the path exists.
        ''' </summary>
        Public Overridable Function FileExists(ByVal path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso IO.File.Exists(path)
        End Function

        ''' <summary>
        ''' The data source the class reads its records from.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public Property DataSource As DataSource
            Get
                Return _dataSource
            End Get
            Set(ByVal value As DataSource)
                _dataSource = value
            End Set
        End Property

        Public Overridable Property CommandTimeout As Integer
            Get
                Return _commandTimeout
            End Get
            Set(ByVal value As Integer)
                _commandTimeout = value
            End Set
        End Property

        Public Overridable Property DataTruncate As Boolean
            Get
                Return _dataTruncate
            End Get
            Set(ByVal value As Boolean)
                _dataTruncate = value
            End Set
        End Property

        Public Overridable Property TablePrefix As String
            Get
                Return _tablePrefix
            End Get
            Set(ByVal value As String)
                _tablePrefix = value
            End Set
        End Property

#End Region

#Region "Connection"

        Protected Property DbSourceType As DataSourceTypes
            Get
                Return _dbSourceType
            End Get
            Set(ByVal value As DataSourceTypes)
                _dbSourceType = value
            End Set
        End Property

        ''' <summary>
        ''' The connection string.
        ''' </summary>
        Protected Property DbConnection As String
            Get
                Return _dbConnection
            End Get
            Set(ByVal value As String)
                _dbConnection = value
            End Set
        End Property

        Protected Property DataName As String
            Get
                Return _dataName
            End Get
            Set(ByVal value As String)
                _dataName = value
            End Set
        End Property

        Protected Property DataSetting As String
            Get
                Return _dataSetting
            End Get
            Set(ByVal value As String)
                _dataSetting = value
            End Set
        End Property

        Protected Property DataUser As String
            Get
                Return _dataUser
            End Get
            Set(ByVal value As String)
                _dataUser = value
            End Set
        End Property

        Protected Property DataPassword As String
            Get
                Return _dataPassword
            End Get
            Set(ByVal value As String)
                _dataPassword = value
            End Set
        End Property

        Protected Property DataCatalog As String
            Get
                Return _dataCatalog
            End Get
            Set(ByVal value As String)
                _dataCatalog = value
            End Set
        End Property

        ''' <summary>
        ''' The user of the connection string (User ID or UID), else DataUser.
        ''' </summary>
        Protected ReadOnly Property DBUserID As String
            Get
                Return If(ConnectionKey("User ID", "UID"), DataUser)
            End Get
        End Property

        ''' <summary>
        ''' The password of the connection string (Password or PWD), else DataPassword.
        ''' </summary>
        Protected ReadOnly Property DBUserPassword As String
            Get
                Return If(ConnectionKey("Password", "PWD"), DataPassword)
            End Get
        End Property

        ''' <summary>
        ''' Whether the connection has a type and a connection string.
        ''' </summary>
        Protected ReadOnly Property DbConnValid As Boolean
            Get
                Return Engine.DbConnValid(DbSourceType, DbConnection)
            End Get
        End Property

        ''' <summary>
        ''' The name of the connection's data source type.
        ''' </summary>
        Protected Function GetDBTypeName() As String
            Return [Enum].GetName(GetType(DataSourceTypes), DbSourceType)
        End Function

        ''' <summary>
        ''' Sets the connection's type and, when one is given, its connection string; an open
        ''' connection is let go.
        ''' </summary>
        Protected Sub SetDBConnection(ByVal type As DataSourceTypes, Optional ByVal connectionString As String = Nothing)
            DbSourceType = type
            If connectionString IsNot Nothing Then DbConnection = connectionString
            clsDBConnection = Nothing
        End Sub

        ''' <summary>
        ''' The value of the first of the keys that the connection string holds, or Nothing.
        ''' </summary>
        Private Function ConnectionKey(ByVal ParamArray keys() As String) As String
            If String.IsNullOrEmpty(DbConnection) Then Return Nothing
            Dim builder As New DbConnectionStringBuilder()
            Try
                builder.ConnectionString = DbConnection
            Catch ex As ArgumentException
                Return Nothing
            End Try
            Dim value As Object = Nothing
            For Each key As String In keys
                If builder.TryGetValue(key, value) Then Return Convert.ToString(value)
            Next
            Return Nothing
        End Function

#End Region

#Region "Record loading"

        ''' <summary>
        ''' A record read from the XML of a data set (its first table's first row).
        ''' </summary>
        Public Sub New(ByVal xml As String)
            MyClass.New()
            Dim data As New DataSet()
            data.ReadXml(New IO.StringReader(xml))
            Import(data)
        End Sub

        ''' <summary>
        ''' A record read from a data set (its first table's first row).
        ''' </summary>
        Public Sub New(ByVal data As DataSet)
            MyClass.New()
            Import(data)
        End Sub

        ''' <summary>
        ''' The record with the given ID.
        ''' </summary>
        Public Sub New(ByVal id As Integer)
            MyClass.New()
            LoadFromDMS(id)
        End Sub

        ''' <summary>
        ''' The record with the given GUID.
        ''' </summary>
        Public Sub New(ByVal guid As Guid)
            MyClass.New()
            LoadFromDMS(guid)
        End Sub

        ''' <summary>
        ''' Makes the first row of the data set's first table the current record: its values go
        ''' into Items and SetRowDataItems reads them. False when the data set holds no row.
        ''' </summary>
        Public Overridable Function Import(ByVal data As DataSet) As Boolean
            If data Is Nothing OrElse data.Tables.Count = 0 OrElse data.Tables(0).Rows.Count = 0 Then Return False
            Return LoadRow(data.Tables(0).Rows(0))
        End Function

        ''' <summary>
        ''' The record as a data set, the counterpart of Import: one table (the record's table name,
        ''' else its class name) with one row of the values GetRowDataItems gives; an enumeration
        ''' value is kept as its number, a character as text.
        ''' </summary>
        Public Overridable Function Export() As DataSet
            Items.Clear()
            GetRowDataItems()
            Dim table As New DataTable(If(String.IsNullOrEmpty(m_strTableName), Me.GetType().Name, m_strTableName))
            Dim values As New List(Of Object)
            For Each item As KeyValuePair(Of String, Object) In Items
                Dim value As Object = item.Value
                If TypeOf value Is [Enum] Then value = Convert.ToInt32(value)
                If TypeOf value Is Char Then value = value.ToString()
                table.Columns.Add(item.Key, If(value Is Nothing, GetType(String), value.GetType()))
                values.Add(If(value, DBNull.Value))
            Next
            table.Rows.Add(values.ToArray())
            Dim data As New DataSet("Data")
            data.Tables.Add(table)
            Return data
        End Function

        ''' <summary>
        ''' Makes the row of the current record's table with the given ID the current record.
        ''' </summary>
        Public Function LoadFromDMS(ByVal id As Integer) As Boolean
            Return LoadRow("ID", id)
        End Function

        ''' <summary>
        ''' Makes the row of the current record's table with the given GUID the current record.
        ''' </summary>
        Public Function LoadFromDMS(ByVal guid As Guid) As Boolean
            Return LoadRow("GUID", guid.ToString())
        End Function

        Private Function LoadRow(ByVal column As String, ByVal value As Object) As Boolean
            If pRowData Is Nothing OrElse Not pRowData.Table.Columns.Contains(column) Then Return False
            For Each row As DataRow In pRowData.Table.Rows
                If row.RowState <> DataRowState.Deleted AndAlso Object.Equals(Convert.ToString(row(column)), Convert.ToString(value)) Then Return LoadRow(row)
            Next
            Return False
        End Function

        Private Function LoadRow(ByVal row As DataRow) As Boolean
            pRowData = row
            Items.Clear()
            For Each column As DataColumn In row.Table.Columns
                Items(column.ColumnName) = If(TypeOf row(column) Is DBNull, Nothing, row(column))
            Next
            SetRowDataItems()
            Return True
        End Function

        ''' <summary>
        ''' Drops the current record: its values and its row.
        ''' </summary>
        Public Overridable Sub Clear()
            Items.Clear()
            pRowData = Nothing
        End Sub

#End Region

#Region "Execution"

        ''' <summary>
        ''' The command text the class executes against its data source.
        ''' </summary>
        Public Overridable Property CommandText As String

        ''' <summary>
        ''' Stops the current execution: the open connection of the data source is closed.
        ''' </summary>
        Public Overridable Sub CancelExecute()
            If clsDBConnection IsNot Nothing Then clsDBConnection.Close()
        End Sub

        ''' <summary>
        ''' A parameter of the given name and value made on the open connection's provider
        ''' (Nothing, a database null); Nothing when the class has no connection.
        ''' </summary>
        Protected Function CreateDBParameter(ByVal name As String, ByVal value As Object) As DbParameter
            If clsDBConnection Is Nothing Then Return Nothing
            Using command As DbCommand = clsDBConnection.CreateCommand()
                Dim parameter As DbParameter = command.CreateParameter()
                parameter.ParameterName = name
                parameter.Value = If(value, DBNull.Value)
                Return parameter
            End Using
        End Function

        ''' <summary>
        ''' Runs the SELECT with its parameter over the connection and keeps the rows it reads,
        ''' reversed for Sort_Row_Desc; the first of them becomes the current record. False when
        ''' there is no connection or no row.
        ''' </summary>
        Protected Function SelectImpl(ByVal sql As String, ByVal parameter As DbParameter, ByVal sortOrder As DataSource.DataRowSortOrder) As Boolean
            If clsDBConnection Is Nothing Then Return False
            Dim read As New DataTable(If(m_strTableName, ""))
            Using command As DbCommand = CreateDBCommand(sql, parameter)
                Dim opened As Boolean = OpenDBConnection()
                Try
                    Using reader As DbDataReader = command.ExecuteReader()
                        read.Load(reader)
                    End Using
                Finally
                    If opened Then clsDBConnection.Close()
                End Try
            End Using
            Dim rows As DataTable = read
            If sortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc Then
                rows = read.Clone()
                For index As Integer = read.Rows.Count - 1 To 0 Step -1
                    rows.ImportRow(read.Rows(index))
                Next
                rows.AcceptChanges()
            End If
            Clear()
            If rows.Rows.Count = 0 Then Return False
            Return LoadRow(rows.Rows(0))
        End Function

        ''' <summary>
        ''' Runs the DELETE with its parameter over the connection; count gets the rows deleted.
        ''' False when there is no connection.
        ''' </summary>
        Protected Function DeleteImpl(ByVal sql As String, ByVal parameter As DbParameter, ByRef count As Integer) As Boolean
            count = 0
            If clsDBConnection Is Nothing Then Return False
            Using command As DbCommand = CreateDBCommand(sql, parameter)
                Dim opened As Boolean = OpenDBConnection()
                Try
                    count = command.ExecuteNonQuery()
                Finally
                    If opened Then clsDBConnection.Close()
                End Try
            End Using
            Return True
        End Function

        Private Function CreateDBCommand(ByVal sql As String, ByVal parameter As DbParameter) As DbCommand
            Dim command As DbCommand = clsDBConnection.CreateCommand()
            command.CommandText = sql
            If CommandTimeout > 0 Then command.CommandTimeout = CommandTimeout
            If parameter IsNot Nothing Then command.Parameters.Add(parameter)
            Return command
        End Function

        ''' <summary>
        ''' Opens the connection when it is not open; True when this call opened it.
        ''' </summary>
        Private Function OpenDBConnection() As Boolean
            If clsDBConnection.State = ConnectionState.Open Then Return False
            clsDBConnection.Open()
            Return True
        End Function

#End Region

    End Class

End Namespace
