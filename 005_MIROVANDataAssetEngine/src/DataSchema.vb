Imports MIROVAN.DataEngine.Core
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Data
Imports System.Web
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Data.Common
Imports uint = System.UInt32
Imports MIROVAN.DataTools
Imports MIROVAN.MathTools
Imports Excel = ExcelDataReader
Imports ClosedXML.Excel
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports HtmlAgilityPack
Imports Newtonsoft.Json
Imports ClosedXML
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.UtilityLibrary
Imports InetTransfer = MIROVAN.DataEngine.Core.InetTransfer
''' <summary>
''' Inherits DataSet, so tables, relations, and DataSet XML reading and writing come with it. The
''' connection, adapter, command, and stream fields are extra state the base class knows nothing
''' about; DataSet serialization and copying do not carry them.
''' </summary>
Public Class DataSchema
    Inherits DataSet

#Region "Local variable declaration"

    ''' <summary>
    ''' Shared character set.
    ''' </summary>
    Private Shared varCharArray As Char()

#Region "Schema"

    ''' <summary>
    ''' Field Name.
    ''' </summary>
    Private Const fn_COLUMN_NAME As String = "COLUMN_NAME"

    ''' <summary>
    ''' Data Type.
    ''' </summary>
    Private Const fn_DATA_TYPE As String = "DATA_TYPE"

    ''' <summary>
    ''' Foreign Key Column Name.
    ''' </summary>
    Private Const fn_FK_COLUMN_NAME As String = "FK_COLUMN_NAME"

    ''' <summary>
    ''' Foreign Key Table Name.
    ''' </summary>
    Private Const fn_FK_TABLE_NAME As String = "FK_TABLE_NAME"

    ''' <summary>
    ''' Link.
    ''' </summary>
    Private Const fn_LINK As String = "LINK"

    ''' <summary>
    ''' Default Parameter Value.
    ''' </summary>
    Private Const fn_PARAMETER_DEFAULT As String = "PARAMETER_DEFAULT"

    ''' <summary>
    ''' Parameter Name.
    ''' </summary>
    Private Const fn_PARAMETER_NAME As String = "PARAMETER_NAME"

    ''' <summary>
    ''' Parameters.
    ''' </summary>
    Private Const fn_PARAMETERS As String = "PARAMETERS"

    ''' <summary>
    ''' Primary Key Column Name.
    ''' </summary>
    Private Const fn_PK_COLUMN_NAME As String = "PK_COLUMN_NAME"

    ''' <summary>
    ''' Primary Key Table Name.
    ''' </summary>
    Private Const fn_PK_TABLE_NAME As String = "PK_TABLE_NAME"

    ''' <summary>
    ''' Procedure Definition.
    ''' </summary>
    Private Const fn_PROCEDURE_DEFINITION As String = "PROCEDURE_DEFINITION"

    ''' <summary>
    ''' Procedure Name.
    ''' </summary>
    Private Const fn_PROCEDURE_NAME As String = "PROCEDURE_NAME"

    ''' <summary>
    ''' Procedure Parameters.
    ''' </summary>
    Private Const fn_PROCEDURE_PARAMETERS As String = "PROCEDURE_PARAMETERS"

    ''' <summary>
    ''' Procedure Schema.
    ''' </summary>
    Private Const fn_PROCEDURE_SCHEMA As String = "PROCEDURE_SCHEMA"

    ''' <summary>
    ''' Return Value.
    ''' </summary>
    Private Const fn_RETURN_VALUE As String = "RETURN_VALUE"

    ''' <summary>
    ''' Table.
    ''' </summary>
    Private Const fn_TABLE As String = "TABLE"

    ''' <summary>
    ''' Table Definition.
    ''' </summary>
    Private Const fn_TABLE_DEFINITION As String = "TABLE_DEFINITION"

    ''' <summary>
    ''' Table Name.
    ''' </summary>
    Private Const fn_TABLE_NAME As String = "TABLE_NAME"

    ''' <summary>
    ''' Table Return Value.
    ''' </summary>
    Private Const fn_TABLE_RETURN_VALUE As String = "TABLE_RETURN_VALUE"

    ''' <summary>
    ''' Table Schema.
    ''' </summary>
    Private Const fn_TABLE_SCHEMA As String = "TABLE_SCHEMA"

    ''' <summary>
    ''' Table Type.
    ''' </summary>
    Private Const fn_TABLE_TYPE As String = "TABLE_TYPE"

    ''' <summary>
    ''' View.
    ''' </summary>
    Private Const fn_VIEW As String = "VIEW"

#End Region

    ''' <summary>
    ''' Returns True when the operation is cancelled.
    ''' User Request/Service Busy/Disposed.
    ''' </summary>
    Private varCancel As Boolean

    ''' <summary>
    ''' Get.
    ''' Returns True when the Data Schema is Connected to a Data Source.
    ''' False otherwise.
    ''' </summary>
    ''' <remarks>Data Connection References the Data Shema is dependent on one another.</remarks>
    <Category("Data Source"),
     DisplayName("Connected"),
     [ReadOnly](True),
     Description("Returns True if the Data Schema is Connected to a Data Source.")> _
    Public Property IsConnected As Boolean
        Get
            ' True whenever the source type differs from its default value. The connection object
            ' is never consulted, so a schema with a source type but no DbConnection still reports
            ' connected, and one with an open connection but a default source type does not. The
            ' setter ignores the value it is given, so only DataSourceType can change this result.
            Return (varDataSource <> Nothing)
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' The disposed flag.
    ''' </summary>
    Private varDisposed As Boolean

    ''' <summary>
    ''' The busy flag.
    ''' </summary>
    Private varBusy As Boolean

    ''' <summary>
    ''' The DataSource defines the Data Source Type for which this
    ''' Data Database object is connected to.
    ''' </summary>
    Private varDataSource As DataSourceTypes

    ''' <summary>
    ''' The Data Source Name is the name of the Hive, Database, File or some other
    ''' type of data source.
    ''' </summary>
    Private varDataSourceName As String

    ''' <summary>
    ''' Command Adapter for the current connection.
    ''' </summary>
    Private varDataAdapter As DataAdapter

    ''' <summary>
    ''' Command Builder for the current connection.
    ''' </summary>
    Private varDataCommand As DbCommand

    ''' <summary>
    ''' Contains a stream context for the purpose of file operations.
    ''' </summary>
    Private varDataFile As DataFileStream

    ''' <summary>
    ''' Contains a stream context for Http file transfers.
    ''' </summary>
    Private varDataNet As InetTransfer

    ''' <summary>
    ''' Provides an interface to a data source.
    ''' </summary>
    Private varDbConnection As DbConnection

    ''' <summary>
    ''' Holds the Data Class Object.
    ''' </summary>
    Private varDataClass As Global.MIROVAN.DataEngine.Core.DataClass

    ''' <summary>
    ''' Holds the ready outgoing data.
    ''' </summary>
    Private varDataRaw As String

#End Region

#Region "Class Properties"

    ''' <summary>
    ''' Gets or sets the connection to the data source.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataConnection As DbConnection
        Get
            ' Returns the same DbConnection instance that was assigned, not a copy. Opening or
            ' closing it through this property affects every holder of that reference.
            Return varDbConnection
        End Get
        Set(value As DbConnection)
            ' The new connection replaces the old one, which is not closed or disposed here; the
            ' caller keeps ownership of both. ConnectionString reads and writes through this
            ' field, so it follows the new object at once.
            varDbConnection = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data Class Object.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataClass As Global.MIROVAN.DataEngine.Core.DataClass
        Get
            ' Returns the stored DataClass reference itself, so changes made through it are seen
            ' by this schema.
            Return varDataClass
        End Get
        Set(value As Global.MIROVAN.DataEngine.Core.DataClass)
            ' Only the reference is stored. Nothing checks the value, and Nothing is accepted.
            varDataClass = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the ready outgoing data.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataRaw As String
        Get
            ' Returns the outgoing data exactly as last assigned. Nothing is returned if it was
            ' never set.
            Return varDataRaw
        End Get
        Set(value As String)
            ' Stored without validation. Strings are immutable, so later changes by the caller
            ' cannot alter what this property returns.
            varDataRaw = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Data Source Type.
    ''' </summary>
    <Description("Gets or sets the Data Source Type associated with the Data Connection."),
     [ReadOnly](True),
     Category("Data Source"),
     DisplayName("Data Source Type")> _
    Public Property DataSourceType As DataSourceTypes
        Get
            ' The ReadOnly(True) attribute only stops edits in a property grid. Code can still set
            ' the type through this property.
            Return varDataSource
        End Get
        Set(value As DataSourceTypes)
            ' IsConnected is derived from this field. Setting the type back to its default value
            ' therefore makes the schema report not connected, even while a connection is
            ' assigned.
            varDataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Connection String.
    ''' </summary>
    <Description("Gets or sets the Connection String associated with the Data Connection."),
     Category("Data Source"),
     DisplayName("Connection String"),
     [ReadOnly](True)> _
    Public Property ConnectionString As String
        Get
            ' With no connection assigned the getter returns Nothing rather than an empty string,
            ' so callers must check for Nothing before using the result.
            If varDbConnection Is Nothing Then
                Return Nothing
            End If
            Return varDbConnection.ConnectionString
        End Get
        Set(value As String)
            ' Setting a connection string before a DataConnection has been assigned does nothing,
            ' and the value is not kept for later. Assign DataConnection first, then the string.
            If varDbConnection IsNot Nothing Then
                ' The provider decides whether the change is accepted. SqlConnection, for example,
                ' throws InvalidOperationException if it is set while the connection is open, so
                ' close the connection before assigning a new string.
                varDbConnection.ConnectionString = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns True when the operation is cancelled.
    ''' </summary>
    <Browsable(False),
     XmlIgnore()> _
    Public ReadOnly Property Cancelled As Boolean
        Get
            ' Runtime state only. XmlIgnore keeps it out of XmlSerializer output, so a
            ' deserialized schema always starts with this flag False.
            Return varCancel
        End Get
    End Property

    ''' <summary>
    ''' Returns True when the Data Schema is busy.
    ''' </summary>
    <Browsable(False),
     XmlIgnore()> _
    Public ReadOnly Property IsBusy As Boolean
        Get
            ' Like Cancelled, this flag is excluded from XML serialization, and a freshly
            ' deserialized schema always reads False here.
            Return varBusy
        End Get
    End Property

#End Region

#Region "Class: Constructors"

    ''' <summary>
    ''' Database class constructor.
    ''' </summary>
    Public Sub New()

        ' Initialize the base DataSet class.
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Database class constructor.
    ''' Constructs a Data Schema from an existing DataSet class.
    ''' </summary>
    ''' <param name="myDataSet">DataSet class to construct a Data Shema from.</param>
    Public Sub New(myDataSet As DataSet)

        ' Initialize the base DataSet class.
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Releases the unmanaged resources allocated by the DataSchema class
    ''' and optionally releases the managed resources.
    ''' </summary>
    ''' <param name="disposing">
    ''' True to release both managed and unmanaged resources;
    ''' false to release only unmanaged resources.
    ''' </param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If Not varDisposed Then
            If disposing Then
                ' Release the command, adapter and stream contexts held by this schema.
                ' The connection stays with the caller that assigned it.
                If varDataCommand IsNot Nothing Then
                    varDataCommand.Dispose()
                    varDataCommand = Nothing
                End If
                If varDataAdapter IsNot Nothing Then
                    varDataAdapter.Dispose()
                    varDataAdapter = Nothing
                End If
                Dim fileContext As IDisposable = TryCast(CObj(varDataFile), IDisposable)
                If fileContext IsNot Nothing Then
                    fileContext.Dispose()
                End If
                Dim netContext As IDisposable = TryCast(CObj(varDataNet), IDisposable)
                If netContext IsNot Nothing Then
                    netContext.Dispose()
                End If
            End If
            varDisposed = True
        End If

        ' Let the base DataSet release its own resources.
        MyBase.Dispose(disposing)

    End Sub

#End Region

#Region "Class Methods: Begin Cancel()"

    ''' <summary>
    ''' Cancels the current operation.
    ''' </summary>
    Public Sub Cancel()

    End Sub

#End Region

#Region "Class Methods: Begin Clear()"

    ''' <summary>
    ''' Clears the Data Schema.
    ''' </summary>
    Public Overloads Sub Clear()

    End Sub

#End Region

#Region "Class Methods: Begin BracketName()"

    ''' <summary>
    ''' Brackets the command for data source resolution.
    ''' </summary>
    ''' <param name="strCommand">Command name.</param>
    Public Shared Function BracketName(strCommand As String) As String

        ' Return function call.
        Return strCommand

    End Function

#End Region

#Region "Class Methods: Begin BuildDeleteCommand()"

    ''' <summary>
    ''' Generates a DELETE TSQL statement string.
    ''' </summary>
    ''' <param name="drRow">DataRow that contains the table schema.</param>
    ''' <param name="list">Named parameters.</param>
    Private Sub BuildDeleteCommand(ByVal drRow As DataRow, ByVal list As List(Of DbParameter))

    End Sub

#End Region

#Region "Class Methods: Begin BuildInsertCommand()"

    ''' <summary>
    ''' Generates an INSERT TSQL statement string.
    ''' </summary>
    ''' <param name="myDbConnection">Query gateway.</param>
    Private Sub BuildInsertCommand(ByVal myDbConnection As DbConnection)

    End Sub

#End Region

#Region "Class Methods: Begin GetFullTableName()"

    ''' <summary>
    ''' Returns the Full Table Name containing DataBaseName.DataTable/s.
    ''' </summary>
    ''' <param name="myDataTable">DataTable to apply this method to.</param>
    Public Shared Function GetFullTableName(ByVal myDataTable As DataTable) As String

    End Function

#End Region

#Region "Class Functions: Begin GetStringValue()"

    ''' <summary>
    ''' Gets a string value from an object.
    ''' </summary>
    ''' <param name="objCurrentValue">Input object.</param>
    Private Shared Function GetStringValue(ByVal objCurrentValue As Object) As String

    End Function

#End Region

#Region "Class Methods: Begin BuildUpdateCommand()"

    ''' <summary>
    ''' Generates a UPDATE TSQL statement string.
    ''' </summary>
    ''' <param name="myDbConnection">Query gateway.</param>
    Private Sub BuildUpdateCommand(ByVal myDbConnection As DbConnection)

    End Sub

#End Region

#Region "Class Methods: BeginGetSchema()"

    ''' <summary>
    ''' Query database stored procedures and tables to obtain database schema
    ''' definitions.
    ''' </summary>
    Public Sub GetSchema()

    End Sub

#End Region

#Region "Class Methods: Begin GetDataSetFromXMLURI()"

    ''' <summary>
    ''' Gets a Schema ready DataSet holding the
    ''' data from the XML Uri.
    ''' </summary>
    ''' <param name="strFileName">XML Uri.</param>
    Public Function GetDataSetFromXMLURI(ByVal strFileName As String) As DataSet
        Dim data As New DataSet
        data.ReadXml(strFileName)
        Return data
    End Function

#End Region

#Region "Class Methods: Begin GetDataSetFromXML()"

    ''' <summary>
    ''' Gets a Schema ready DataSet holding the
    ''' data from the xml string.
    ''' </summary>
    ''' <param name="strFileName">Name of XML file.</param>
    Public Function GetDataSetFromXML(strFileName As String) As DataSet
        ' An XML file, else the XML text itself.
        Dim data As New DataSet
        If File.Exists(strFileName) Then
            data.ReadXml(strFileName)
        Else
            data.ReadXml(New StringReader(strFileName))
        End If
        Return data
    End Function

#End Region

#Region "Class Methods: Begin GetDataSetFromCSV()"

    ''' <summary>
    ''' Extract data from CSV.
    ''' </summary>
    ''' <param name="strDBName">Data Source.</param>
    Public Function GetDataSetFromCSV(strDBName As String) As DataSet
        Return New DataEngine.Core.DataCSV(strDBName).DataSet
    End Function

#End Region

#Region "Class Methods: Begin BPPGetSchema"

    ''' <summary>
    ''' Returns key column names and form the procedures by combining each column with "+ ';' +".
    ''' </summary>
    Private Sub BPPGetSchema()

    End Sub

#End Region

#Region "Class Functions: Begin GetSchema()"

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="dbSource">Database source type.</param>
    ''' <param name="dbName">Database or File Name.</param>
    ''' <returns>Returns a DataSchema holding the Schema in a ready to query format.</returns>
    Public Shared Function GetSchema(ByVal dbSource As DataSourceTypes, ByVal dbName As StringBuilder) As DataSchema

    End Function

#End Region

#Region "Class Functions: Begin GetSchema(String)"

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="dbSource">Database source type.</param>
    ''' <param name="dbName">Database or File Name.</param>
    Public Shared Function GetSchema(ByVal dbSource As DataSourceTypes, ByVal dbName As String) As DataSchema

    End Function

#End Region

#Region "Class Functions: Begin GetSchema()"

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="dbSource">Database source type.</param>
    ''' <param name="dataMain">Input main data.</param>
    Public Shared Function GetSchema(ByVal dbSource As DataSourceTypes, ByVal dataMain As DataSet) As DataSchema

    End Function

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="dbSource">Database source type.</param>
    ''' <param name="dataMain">Input main data.</param>
    Public Shared Function GetSchema(ByVal dbSource As DataSourceConnection.DataRawTypes, ByVal dataMain As DataSet) As DataSchema

    End Function

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="dataMain">Input main data.</param>
    Public Shared Function GetSchema(ByVal dataMain As DataSet) As DataSchema

    End Function

    ''' <summary>
    ''' Queries the stored procedures and tables to obtain
    ''' database schema definitions.
    ''' </summary>
    ''' <param name="strStream">Input data stream to be processed.</param>
    Public Shared Function GetSchema(ByVal strStream As IO.TextReader) As DataSchema

    End Function

#End Region

#Region "Class Functions: Begin GetSelectStatement"

    ''' <summary>
    ''' Returns string SQL SELECT query command string.
    ''' </summary>
    ''' <param name="myDataTable">DataTable to apply this method to.</param>
    Public Shared Function GetSelectStatement(ByVal myDataTable As DataTable) As String

    End Function

#End Region

#Region "Class Methods: Begin BuildSelectCommand()"

    ''' <summary>
    ''' Generates a SELECT TSQL statement string.
    ''' </summary>
    ''' <param name="myDbConnection">Query gateway.</param>
    Private Sub BuildSelectCommand(ByVal myDbConnection As DbConnection)

    End Sub

#End Region

#Region "Class Functions: Begin GetTableParameters"

    ''' <summary>
    ''' Returns the parameters of the table.
    ''' </summary>
    ''' <param name="myDataTable">DataTable to apply this method to.</param>
    Public Shared Function GetTableParameters(ByVal myDataTable As DataTable) As List(Of DbParameter)

    End Function

#End Region

#Region "Class Methods: Begin BuildTableParameters()"

    ''' <summary>
    ''' Generates the table parameters.
    ''' </summary>
    ''' <param name="myDbConnection">Query gateway.</param>
    Private Sub BuildTableParameters(ByVal myDbConnection As DbConnection)

    End Sub

#End Region

#Region "Class Functions: Begin GetSchema(String, CommandType)"

    ''' <summary>
    ''' Gets the complete database scheme.
    ''' </summary>
    ''' <param name="cmdSQL">SQL Command.</param>
    ''' <param name="cmdType">CommandType, StoredProcedure/Text.</param>
    Public Function GetSchema(ByVal cmdSQL As String, Optional ByVal cmdType As CommandType = CommandType.Text) As DataTable

    End Function

#End Region

#Region "Class Functions: BeginGetSchemaCore(String, CommandType)"

    ''' <summary>
    ''' Gets the complete database scheme.
    ''' </summary>
    ''' <param name="cmdSQL">SQL Command.</param>
    ''' <param name="cmdType">CommandType, StoredProcedure/Text.</param>
    Private Sub GetSchemaCore(ByVal cmdSQL As String, Optional ByVal cmdType As CommandType = CommandType.Text)

    End Sub

#End Region

#Region "Class Function: BeginBPPSetDataSchema()"

    ''' <summary>
    ''' BPP Set Schema, load key in cache.
    ''' </summary>
    Private Sub BPPSetDataSchema()

    End Sub

#End Region

#Region "Class Function: Begin GetTableType"

    ''' <summary>
    ''' Gets the table type.
    ''' </summary>
    ''' <param name="dtData">Input DataTable.</param>
    Public Shared Function GetTableType(ByVal dtData As DataTable) As TableType


    End Function

#End Region

#Region "Class Function: Begin IsNumeric"

    ''' <summary>
    ''' Returns true when the Object is or appears to represent a number, false otherwise.
    ''' </summary>
    ''' <param name="varObject">Input object.</param>
    Private Shared Function IsNumeric(ByVal varObject As Object) As Boolean

    End Function

#End Region

#Region "Class Function: Begin IsNumericType"

    ''' <summary>
    ''' Returns true when the object type is numeric, false otherwise.
    ''' </summary>
    ''' <param name="varType">Input object type.</param>
    Public Shared Function IsNumeric(ByVal varType As Type) As Boolean

    End Function

#End Region

End Class

''' <summary>
''' Binary serialization writes fields, so varDesignXML travels with the object. DataQueryProject
''' must also be marked Serializable, or serializing this class fails at run time.
''' </summary>
<Serializable()> _
Public Class DataTableProject
    Inherits DataQueryProject

#Region "Class: Constructors"
    ''' <summary>
    ''' The MIROVAN Data Asset that holds a variety of data sets (RecordBuffers) that can
    ''' be used for input or output or both.
    ''' </summary>
    Public Sub New()

        ' Init the base.
        MyBase.New()

    End Sub

#End Region

#Region "Class Property: Begin DesignXML"

    ''' <summary>
    ''' Holds the design XML.
    ''' </summary>
    Private varDesignXML As String

    ''' <summary>
    ''' Gets or sets the design XML.
    ''' </summary>
    Public Property DesignXML As String

        Get
            ' Returns the design XML exactly as last assigned. Nothing is returned if it was never
            ' set.
            Return varDesignXML
        End Get
        Set(value As String)
            ' The XML is not parsed or checked here. Malformed text, empty strings, and Nothing
            ' are all kept as given.
            varDesignXML = value
        End Set

    End Property

#End Region

End Class
