' Defines a DataSet subclass whose public members cover a data connection, source type, connection
' string, schema loading from connections, XML, CSV and text readers, and SQL helpers for tables
' and parameters. Every property getter returns a fixed value (Nothing or True), and no setter
' stores its value. Every method either has an empty body or returns a constant. No state
' therefore passes between members, and calls may come in any order. The only step that does real
' work is construction, which hands a source DataSet's name to the base DataSet.
Option Infer On

Imports System.IO
Imports System.Text
Imports System.Data.Common

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine.Methods
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports Microsoft.VisualBasic.FileIO
Imports ExcelDataReader
Imports ExcelDataReader.Exceptions

Namespace DataAssetEngine

    Public Class DataSchema
        Inherits DataSet

        Private Shared CompanyStr As Char() = "COMPANY_KEY_PLACEHOLDER".ToCharArray

        ''' <summary>
        ''' These are schema column and table names, and each constant's value is spelled exactly
        ''' like the constant itself.
        ''' </summary>
        Private Const COLUMN_NAME As String = "COLUMN_NAME"
        Private Const DATA_TYPE As String = "DATA_TYPE"
        Private Const FK_COLUMN_NAME As String = "FK_COLUMN_NAME"
        Private Const FK_TABLE_NAME As String = "FK_TABLE_NAME"
        Private Const LINK As String = "LINK"
        Private Const PARAMETER_DEFAULT As String = "PARAMETER_DEFAULT"
        Private Const PARAMETER_NAME As String = "PARAMETER_NAME"
        Private Const PARAMETERS As String = "PARAMETERS"
        Private Const PK_COLUMN_NAME As String = "PK_COLUMN_NAME"
        Private Const PK_TABLE_NAME As String = "PK_TABLE_NAME"
        Private Const PROCEDURE_DEFINITION As String = "PROCEDURE_DEFINITION"
        Private Const PROCEDURE_NAME As String = "PROCEDURE_NAME"
        Private Const PROCEDURE_PARAMETERS As String = "PROCEDURE_PARAMETERS"
        Private Const PROCEDURE_SCHEMA As String = "PROCEDURE_SCHEMA"
        Private Const RETURN_VALUE As String = "RETURN_VALUE"
        Private Const TABLE As String = "TABLE"
        Private Const TABLE_DEFINITION As String = "TABLE_DEFINITION"
        Private Const TABLE_NAME As String = "TABLE_NAME"
        Private Const TABLE_RETURN_VALUE As String = "TABLE_RETURN_VALUE"
        Private Const TABLE_SCHEMA As String = "TABLE_SCHEMA"
        Private Const TABLE_TYPE As String = "TABLE_TYPE"
        Private Const VIEW As String = "VIEW"

        Private m_hasData As Boolean
        Private m_hasDData As Boolean : Private m_Cancelled As Boolean
        Private m_DataSourceType As DataEngine.Core.DataSourceTypes
        Private m_ConnectionString As String

        Private m_da As DataAdapter
        Private m_cm As DbCommand
        Private m_DataFileStream As DataFileStream
        Private m_ftp As InetTransfer
        Private m_Connection As DbConnection
        Private m_DataClass As DataClass
        Private m_DataFile As String

#Region " Instance Members "

        ''' <summary>
        ''' Builds a fresh DataSet only to borrow its name, so the schema takes the framework's
        ''' default DataSetName, "NewDataSet".
        ''' </summary>
        Public Sub New()
            Me.New(New DataSet)
        End Sub

        ''' <summary>
        ''' Initializes a new Data Schema from an existing DataSet.
        ''' </summary>
        ''' <param name="ds">The DataSet to base the DataSchema on.</param>
        Public Sub New(ByVal ds As DataSet)
            ' Only the name is taken from ds; its tables, relations and rows are not copied into
            ' this instance. Passing Nothing throws a NullReferenceException when DataSetName is
            ' read.
            MyBase.New(ds.DataSetName)
        End Sub

        ''' <summary>
        ''' Reading this property gives Nothing whatever was assigned, so callers cannot get a
        ''' connection back through it.
        ''' </summary>
        <Browsable(False)> _
        Public Property DataConnection As DbConnection
            Get
                Return Nothing
            End Get
            Set(ByVal value As DbConnection)
            End Set
        End Property

        <Browsable(False)> _
        Public Property DataClass As DataClass
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataClass)
            End Set
        End Property

        <Browsable(False)> _
        Public Property DataRaw As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        ''' <summary>
        ''' Adds no cleanup of its own and passes the disposing flag straight to DataSet.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub


#End Region

        ''' <summary>
        ''' The getter returns True whether or not any connection exists, and assigning to it
        ''' changes nothing.
        ''' </summary>
        <Category("Data Source"), [ReadOnly](True), DisplayName("Connected"), Description("Returns True if the Data Schema is Connected to a Data Source.")> _
        Public Overloads Property IsConnected As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Nothing, which converts to the default value of DataSourceTypes.
        ''' </summary>
        <Category("Data Source"), [ReadOnly](True)> _
        <DisplayName("Data Source Type")> _
        <Description("Gets or sets the Data Source Type associated with the Data Connection.")> _
        Public Property DataSourceType As DataSourceTypes
            Get
                Return Nothing
            End Get
            Set(ByVal value As DataSourceTypes)
            End Set
        End Property

        <Category("Data Source"), [ReadOnly](True)> _
        <DisplayName("Connection String")> _
        <Description("Gets or sets the Connection String associated with the Data Connection.")> _
        Public Property ConnectionString As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#Region " Methods "

        ''' <summary>
        ''' Browsable(0) passes 0, which converts to False, so this hides the property like
        ''' Browsable(False) does above. Reading it always yields True.
        ''' </summary>
        <XmlIgnore(), Browsable(0)> _
        Public ReadOnly Property Cancelled() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Always reports True, so a loop that waits for IsBusy to become False would never end.
        ''' </summary>
        <XmlIgnore(), Browsable(0)> _
        Public ReadOnly Property IsBusy() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Has an empty body, so calling it changes neither Cancelled nor IsBusy.
        ''' </summary>
        Public Sub Cancel()


        End Sub

        ''' <summary>
        ''' Overloads hides DataSet.Clear by signature. A call through a DataSchema reference runs
        ''' this empty body and leaves every row in place. A call through a DataSet reference still
        ''' runs the base Clear.
        ''' </summary>
        Public Overloads Sub Clear()

        End Sub

        ''' <summary>
        ''' Returns Nothing for every input, including empty or already bracketed names.
        ''' </summary>
        Public Shared Function BracketName(ByVal input As String) As String
            Return Nothing
        End Function

#End Region

#Region " Private Methods "

        Private Sub AddParametersFromRow(ByVal row As DataRow, ByVal paramList As List(Of DbParameter))

        End Sub

        Private Sub GetSchemaFromExcelFile(ByVal connection As DbConnection)

        End Sub

        ''' <summary>
        ''' Returns Nothing whatever the table's name or namespace.
        ''' </summary>
        Public Shared Function GetFullTableName(ByVal dt As DataTable) As String
            Return Nothing
        End Function

        Private Shared Function ValueOrDefault(ByVal value As Object) As String
            Return Nothing
        End Function

        Private Sub GetSchemaFromDDFile(ByVal connection As DbConnection)

        End Sub

        ''' <summary>
        ''' This instance overload shares its name with the shared GetSchema overloads below, and
        ''' overload resolution picks among them by argument list alone.
        ''' </summary>
        Public Sub GetSchema()


        End Sub

        ''' <summary>
        ''' Returns Nothing for any uri and reads nothing from it.
        ''' </summary>
        Public Function GetDataSetFromXMLURI(ByVal uri As String) As DataSet


            Return Nothing
        End Function

        Public Function GetDataSetFromXML(ByVal xml As String) As DataSet

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing and does not open the file path it is given.
        ''' </summary>
        Public Function GetDataSetFromCSV(ByVal file As String) As DataSet

            Return Nothing

        End Function

        Private Sub PreProcessDataFiles()

        End Sub

#End Region

#Region " Shared Methods "

        ''' <summary>
        ''' Each shared GetSchema overload returns Nothing whatever input it receives, whether a
        ''' StringBuilder, string, DataSet or TextReader.
        ''' </summary>
        Public Shared Function GetSchema(ByVal type As DataEngine.Core.DataSourceTypes, ByVal xml As StringBuilder) As DataSchema
            Return Nothing
        End Function

        Public Shared Function GetSchema(ByVal type As DataEngine.Core.DataSourceTypes, ByVal xml As String) As DataSchema


            Return Nothing

        End Function

        Public Shared Function GetSchema(ByVal type As DataEngine.Core.DataSourceTypes, ByVal xml As DataSet) As DataSchema
            Return Nothing

        End Function

        Public Shared Function GetSchema(ByVal type As DataSourceConnection.DataRawTypes, ByVal xml As System.Data.DataSet) As DataSchema
            Return Nothing
        End Function

        Public Shared Function GetSchema(ByVal schema As DataSet) As DataSchema

            Return Nothing
        End Function

        Public Shared Function GetSchema(ByVal input As TextReader) As DataSchema

            Return Nothing
        End Function
        ''' <summary>
        ''' Returns Nothing, so a caller that concatenates or executes the result gets no SQL text.
        ''' </summary>
        Public Shared Function GetSelectStatement(ByVal dt As DataTable) As String


            Return Nothing

        End Function

#End Region

#Region " Select "

        Private Sub FillTriggers(ByVal connection As DbConnection)


        End Sub

        ''' <summary>
        ''' Returns Nothing rather than an empty list, so callers must check for Nothing before they
        ''' loop over it.
        ''' </summary>
        Public Shared Function GetTableParameters(ByVal dt As DataTable) As List(Of DbParameter)

            Return Nothing

        End Function


        Private Sub FillProcedureParameters(ByVal connection As DbConnection)


        End Sub

        ''' <summary>
        ''' Returns Nothing whatever keyword is given, with the default command type Text or any
        ''' other.
        ''' </summary>
        Public Function GetSchema(ByVal keyword As String, Optional ByVal cmdType As CommandType = CommandType.Text) As DataTable


            Return Nothing
        End Function

#End Region

#Region " View "

        Private Sub FillTableDefinitions(ByVal sql As String, Optional ByVal type As CommandType = CommandType.Text)

        End Sub

        Private Sub FillViewDefinitions()


        End Sub

#End Region

#Region " Shared Methods "


        ''' <summary>
        ''' Returns Nothing, which becomes the default value of TableType if TableType is a value
        ''' type.
        ''' </summary>
        Public Shared Function GetTableType(ByVal dt As DataTable) As TableType

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns True for every argument, including values that are not null.
        ''' </summary>
        Private Shared Function IsNull(ByVal value As Object) As Boolean

            Return True
        End Function

        ''' <summary>
        ''' Inside this class an unqualified IsNumeric call binds to this member rather than to the
        ''' Visual Basic runtime function. It returns True for every Type.
        ''' </summary>
        Public Shared Function IsNumeric(ByVal type As Type) As Boolean

            Return True
        End Function

#End Region

    End Class

End Namespace
