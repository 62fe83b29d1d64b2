' Groups data-source helpers for the expression engine: a DataTypes enum naming the kinds of
' source, and OLE DB provider names as public constants. The constructors only forward to
' FunctionDelegate, which stores the name, description, delegate and argument limits.
#Region "Imports"
Imports System.Data
Imports System.Management
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
' .mdb access database
' sql
#End Region

Namespace [Function]

Public Class [Data]
    Inherits FunctionDelegate

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, delegate_, min_args, max_args)
    End Sub

    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, [description], delegate_, min_args, max_args)
    End Sub

    Public Shared Function SQLToXML(ByVal args As Object()) As String

        Return ""

    End Function

    ''' <summary>
    ''' Members count up from MS_SQL = 0, so MDB is 1, ODBC 2, OLEDB 3 and MySQL 4; any stored or
    ''' compared numbers depend on this order.
    ''' </summary>
    Enum DataTypes As Integer
        MS_SQL = 0
        MDB
        ODBC
        OLEDB
        MySQL
    End Enum

    ''' <summary>
    ''' These strings are OLE DB provider names, as written after Provider= in a connection string.
    ''' </summary>
    Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"
    Public Const JET_PROVIDER_OLEDB As String = "Microsoft.Access.OLEDB.10.0"
    Public Const SQL_PROVIDER As String = "SQLOLEDB"
    Public Const MSDASQL_PROVIDER As String = "MSDASQL"

    Public Shared Function SQLToXSD(ByVal args As Object()) As String
        Return CStr(Nothing)
    End Function


    Public Shared Function SQLToJSon(ByVal args As Object()) As String
        Return CStr(Nothing)
    End Function

    Public Shared Function SQLToCSV(ByVal args As Object()) As String
        Return CStr(Nothing)
    End Function

    Public Shared Function SQLToData(ByVal args As Object()) As DataSet
        Dim result As DataSet = New DataSet
    End Function

End Class
End Namespace
