Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEnginePro.Core
Imports MIROVAN.DataConnect.Core

''' <summary>
''' Groups a query-building surface over tables, fields, SQL text, connections and grid controls,
''' and as written each member returns a fixed value without reading its arguments or any field.
''' Functions returning objects or strings return Nothing, the two table checks return True, and
''' property getters return Nothing while setters discard the assigned value. No member opens a
''' connection, changes a control or alters instance state, so calls need no particular order and
''' repeated calls give the same result. Callers that use a returned reference must test it for
''' Nothing first.
''' </summary>
Public Class DataQueryBuilder
   Private SrvConn1 As SqlConnection
   Private ListOfTable1 As DataTable
   Private SelectedServerName As String
   Private SelectedDatabaseName As String
   Private CurrentTableName1 As String
   Private SelectedField1 As String
   Private current_item As String


   Private ccnStr As String
   ''' <summary>
   ''' This is a public field, not a property, so callers assign it directly and no code runs on
   ''' assignment.
   ''' </summary>
   Public ConnectionString As String

#Region "   Properties   "

#Region "    SetConfig     "

   ''' <summary>
   ''' The setter body is empty, so after ServerName = "X" a read still gives Nothing rather than
   ''' "X"; the same holds for the other properties in this region.
   ''' </summary>
   Public Property ServerName() As String
      Get
         Return Nothing
      End Get
      Set(ByVal value As String)
      End Set
   End Property

   Public Property DatabaseName() As String
      Get
         Return Nothing
      End Get
      Set(ByVal value As String)
      End Set
   End Property

   Public Property CurrentTableName() As String
      Get
         Return Nothing
      End Get
      Set(ByVal value As String)
      End Set
   End Property

   Public Property SelectedField() As String
      Get
         Return Nothing
      End Get
      Set(ByVal value As String)
      End Set
   End Property

   ''' <summary>
   ''' Assigning a DataTable here keeps no reference to it, so later changes to that table are not
   ''' seen through this property.
   ''' </summary>
   Public Property ListofTable() As DataTable
      Get
         Return Nothing
      End Get
      Set(ByVal value As DataTable)
      End Set
   End Property

#End Region

#End Region

#Region "   SQL FROM statement related function  "

#Region "  Add SQL statement related function   "

   ''' <summary>
   ''' Returns Nothing for any input, including a Nothing list or a table name already present;
   ''' AddArray itself is left as passed.
   ''' </summary>
   Public Function AddSelectedTable(ByVal AddArray As ArrayList, ByVal TableName As String) As System.Collections.ArrayList
      Return Nothing
   End Function

#End Region

#Region "  Delete SQL statement related function      "

   ''' <summary>
   ''' Neither AddArray nor ListofTbl is read or changed, and the result is Nothing whatever the
   ''' table name.
   ''' </summary>
   Public Function RemoveSelectedTable(ByVal AddArray As ArrayList, ByVal TableName As String, ByVal ListofTbl As DataTable) As System.Collections.ArrayList
      Return Nothing
   End Function

   Private Function RemoveRelatedTable(ByVal AddArray As ArrayList, ByVal ListofTbl As DataTable) As System.Collections.ArrayList
      Return Nothing
   End Function

#End Region

#Region "  Refresh SQL statement related function   "

   ''' <summary>
   ''' Gives Nothing even when SelectedTbl is Nothing or has no rows.
   ''' </summary>
   Public Function RefreshAvailableTable(ByVal SelectedTbl As DataTable) As ArrayList
      Return Nothing
   End Function

   ''' <summary>
   ''' Returns True for every argument pair, Nothing included, so a caller branching on it always
   ''' takes the True path.
   ''' </summary>
   Public Function CompareTable(ByVal AddArray As ArrayList, ByVal ListofTbl As DataTable) As Boolean
      Return True
   End Function

   ''' <summary>
   ''' Like CompareTable, this reports True without inspecting the list or the relation table.
   ''' </summary>
   Public Function ValidateRelationSelectedTables(ByVal AddArray As ArrayList, ByVal ListofTbl As DataTable) As Boolean
      Return True
   End Function

#End Region

#End Region

#Region "   SQL SELECTED field related functions   "

#Region "   Add field related function   "

   ''' <summary>
   ''' Returns Nothing, so a caller writing list = AddSelectedField(list, t, f) replaces its list
   ''' reference with Nothing.
   ''' </summary>
   Public Function AddSelectedField(ByVal AddArray As ArrayList, ByVal TableName As String, ByVal FieldName As String) As System.Collections.ArrayList
      Return Nothing
   End Function

#End Region

#Region "   Remove field related function   "

   Public Function RemoveSelectedFieldArray(ByVal AddArray As ArrayList, ByVal TableName As String, ByVal FieldName As String) As System.Collections.ArrayList
      Return Nothing
   End Function

   ''' <summary>
   ''' The three-argument form returns Nothing; the table passed as ListofFqd keeps all its rows.
   ''' </summary>
   Public Function RemoveSelectedField(ByVal ListofFqd As DataTable, ByVal TblName As String, ByVal FdName As String) As System.Data.DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' This overload takes no field name and is chosen over the three-argument form by argument
   ''' count.
   ''' </summary>
   Public Function RemoveSelectedField(ByVal ListofFqd As DataTable, ByVal TblName As String) As System.Data.DataTable
      Return Nothing
   End Function

#End Region

#Region "   Set SQL field parameter relate function   "

   ''' <summary>
   ''' Returns Nothing rather than a new table, so no column layout is defined here for the other
   ''' field-list methods to share.
   ''' </summary>
   Public Function CreateFieldListDataTable() As DataTable
      Return Nothing
   End Function

   Public Function SelectedFieldList(ByVal ListofFqd As DataTable, ByVal TblName As String, ByVal FdName As String) As DataTable
      Return Nothing
   End Function

#End Region

#Region "   Create SELECT BUILDER related function   "

   ''' <summary>
   ''' Returns Nothing, not an empty string; VB's &amp; operator treats Nothing as empty, but
   ''' calling a String method on the result throws NullReferenceException.
   ''' </summary>
   Public Function CreateFromStatement(ByVal AddArray As ArrayList, ByVal SourceName As String) As String
      Return Nothing
   End Function

   Private Function CreateSingleSQLStatement(ByVal AddArray As ArrayList) As String
      Return Nothing
   End Function

   Private Function FromAndJoinStatement(ByVal dtTable As DataTable) As String
      Return Nothing
   End Function

   ''' <summary>
   ''' Gives Nothing for any field table, so concatenating this with the FROM and WHERE parts yields
   ''' only the other parts' text.
   ''' </summary>
   Public Function CreateSelectFieldStatement(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

#End Region

#Region "   Set SQL field parameter relate function   "

   ''' <summary>
   ''' None of the six string arguments is validated or stored; any Sorting, Group or Sortorder
   ''' value gives the same Nothing result.
   ''' </summary>
   Public Function SetFieldParameters(ByVal ListofFields As DataTable, ByVal TableName As String, ByVal FieldName As String, ByVal NewFieldName As String, ByVal Sorting As String, ByVal Group As String, ByVal Sortorder As String) As System.Data.DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' Returns Nothing whether or not dtListofField has rows.
   ''' </summary>
   Public Function CreateWhereStatement(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

   Public Function CreateOrderStatement(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

#End Region

#Region "   Create SELECT TEXT related function   "

   ''' <summary>
   ''' The full statement is Nothing for every input, so passing it on to ViewData gives that method
   ''' a Nothing SQL string.
   ''' </summary>
   Public Function CreateSQLStatement(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

   Private Function CreateSelectToken(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

   Private Function CreateFromWhereToken(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

   Private Function CreateOrderbyToken(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

   Public Function CreateSQLDescription(ByVal dtListofField As DataTable) As String
      Return Nothing
   End Function

#End Region

#End Region

#Region "  SQL SELECTED Grid related function  "

   ''' <summary>
   ''' Row order in View_dt is left unchanged, and the return is Nothing rather than the table
   ''' passed in.
   ''' </summary>
   Public Function MoveUpData(ByVal View_dt As DataTable, ByVal TableName As String, ByVal FieldName As String) As System.Data.DataTable
      Return Nothing
   End Function

   Public Function MoveDownData(ByVal View_dt As DataTable, ByVal TableName As String, ByVal FieldName As String) As System.Data.DataTable
      Return Nothing
   End Function

#End Region

#Region "  Switch order data related function   "

   ''' <summary>
   ''' This overload is picked for two String arguments and the next for a String array; both return
   ''' Nothing.
   ''' </summary>
   Private Function SwitchOrderData(ByVal iSwitchupData As String, ByVal iSwitchdownData As String) As System.Data.DataTable
      Return Nothing
   End Function

   Private Function SwitchOrderData(ByVal iSwitchItemArray As String()) As System.Data.DataTable
      Return Nothing
   End Function

#End Region

#Region "  SQL DataTable manipulate related function   "

   ''' <summary>
   ''' An empty or Nothing PureExpr gives the same Nothing result as any other expression.
   ''' </summary>
   Public Function ConvertExpression(ByVal PureExpr As String) As String
      Return Nothing
   End Function

   Public Function ConvertSorting(ByVal sortingStatement As String) As String
      Return Nothing
   End Function

   ''' <summary>
   ''' The String overload is chosen when an argument is given and the parameterless DataTable
   ''' overload otherwise; both return Nothing.
   ''' </summary>
   Public Function GetSorting(ByVal strSortString As String) As String
      Return Nothing
   End Function

   Public Function GetSorting() As System.Data.DataTable
      Return Nothing
   End Function

   Public Function GetExpression(ByVal strExprString As String, ByVal strConvExproString As String) As System.Data.DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' ErrMsg is passed ByVal, so even an assignment to it inside would not reach the caller.
   ''' </summary>
   Private Function ConvertSortingImpl(ByVal sortingStatement As String, ByVal ErrMsg As String) As String
      Return Nothing
   End Function

#End Region

#Region "  SQL Connection related function   "

   Private Function grabconnectionstring() As String
      Return Nothing
   End Function
   ''' <summary>
   ''' No SqlConnection is created or opened here; the result is Nothing.
   ''' </summary>
   Private Function CreateSQLConnection() As SqlConnection
      Return Nothing
   End Function

   ''' <summary>
   ''' Closes nothing and returns Nothing, so calling it twice has the same effect as calling it
   ''' once.
   ''' </summary>
   Public Function CloseSQLConnection() As System.Data.SqlClient.SqlConnection
      Return Nothing
   End Function

   Private Function GetDBAdapter() As System.Data.IDataAdapter
      Return Nothing
   End Function

   ''' <summary>
   ''' The SQL text is not read, so the command result is Nothing for any statement.
   ''' </summary>
   Private Function GetDBCommand(ByVal SQL As String) As System.Data.IDbCommand
      Return Nothing
   End Function

   Private Function GetDataAdapter(ByVal serverstr As String, ByVal SqlConn As System.Data.IDbConnection) As System.Data.IDataAdapter
      Return Nothing
   End Function

#End Region

#Region "  SQL Retrieve data  "

   ''' <summary>
   ''' Returns Nothing for any table and field, never an empty DataTable.
   ''' </summary>
   Public Function GetFieldData(ByVal AddArray As ArrayList, ByVal tableName As String, ByVal fieldName As String) As System.Data.DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' Queries no server; the table list is Nothing.
   ''' </summary>
   Public Function GetListOfDbcTables() As DataTable
      Return Nothing
   End Function

   Public Function GetListOfTableFields(ByVal tableName As String) As DataTable
      Return Nothing
   End Function

#End Region

#Region "  SQL Relationship related function  "

   ''' <summary>
   ''' The one-argument form and the relationShip overload below both return Nothing.
   ''' </summary>
   Public Function GetParentForeignKey(ByVal tableName As String) As DataTable
      Return Nothing
   End Function

   Public Function GetHostedForeignKey(ByVal tableName As String) As DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' The extra relationShip argument selects this overload. The one-argument form is a separate
   ''' method and is not affected by changes here.
   ''' </summary>
   Public Function GetParentForeignKey(ByVal tableName As String, ByVal relationShip As String) As DataTable
      Return Nothing
   End Function

   ''' <summary>
   ''' Gives Nothing for any pair of parent and foreign table names.
   ''' </summary>
   Public Function GetForeignKeyRelation(ByVal pTableName As String, ByVal fTableName As String) As DataTable
      Return Nothing
   End Function

#End Region

#Region "  SQL Database - DataTable - converstion related function  "

   ''' <summary>
   ''' The TreeView's nodes are untouched, and the return is Nothing rather than trvTable, so trv =
   ''' CreateDataBaseTree(trv, s, d) drops the caller's reference.
   ''' </summary>
   Public Function CreateDataBaseTree(ByVal trvTable As System.Windows.Forms.TreeView, ByVal serverName As String, ByVal databaseName As String) As System.Windows.Forms.TreeView
      Return Nothing
   End Function

   ''' <summary>
   ''' The grid passed as dgView gets no rows or data source, and the return is Nothing.
   ''' </summary>
   Public Function ViewForeignKeyList(ByVal dgView As DataGridView, ByVal TableName As String, ByVal FieldName As String) As DataGridView
      Return Nothing
   End Function
   ''' <summary>
   ''' This overload takes no field name and is chosen over the three-argument form by argument
   ''' count.
   ''' </summary>
   Public Function ViewForeignKeyList(ByVal dgView As DataGridView, ByVal TableName As String) As DataGridView
      Return Nothing
   End Function

   ''' <summary>
   ''' SQLStatement is not executed; dgView is left as passed and the result is Nothing.
   ''' </summary>
   Public Function ViewData(ByVal dgView As DataGridView, ByVal SQLStatement As String) As DataGridView
      Return Nothing
   End Function

#End Region

End Class
