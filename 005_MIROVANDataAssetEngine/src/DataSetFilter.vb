' Filters the tables of a data set. A DataSetFilter adds a table name and an exclude flag to the
' inherited select filter, sort order and row window, and turns one table into a new table holding
' the selected rows. DataSetFilters looks up its filters by table name, ignoring case. Its
' GetDataSet walks a data set's tables, dropping excluded tables, copying unfiltered ones and
' filtering the rest into a new set. Rows are copied with Clone and ImportRow, and unfiltered
' tables with Copy, so results share no tables or rows with the source.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

#Region "DataSetFilter"

<Serializable(),
 XmlType(TypeName:="DataSetFilter"),
 XmlRoot("DataSetFilter"),
 LicenseProvider(GetType(UserLicenseProvider))>
Public Class DataSetFilter
    Inherits DataTableFilter

#Region "Private Members"
    Dim pTableName As String
    Dim pExcludeTable As Boolean
#End Region

#Region "Public Members"

    <DisplayName("Table Name")>
    <Description("The Name of the Data Table used to Filter the Data Source.")>
    <Category("Data Set")>
    <TypeConverter(GetType(DataTablesList))>
    Public Property TableName As String
        Get
            Return pTableName
        End Get
        Set(value As String)
            pTableName = value
        End Set
    End Property

    <Category("Data Set"),
    DisplayName("Exclude Table"),
    Description("The Data Filter Excludes the Data Table from the Data Set.")>
    Public Property ExcludeTable As Boolean
        Get
            Return pExcludeTable
        End Get
        Set(value As Boolean)
            pExcludeTable = value
        End Set
    End Property

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()

    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSetFilter))
    End Sub

#End Region

#Region "Clear"

    <Browsable(False),
     XmlIgnoreAttribute()>
    Public Overrides ReadOnly Property IsEmpty As Boolean
        Get
            ' A filter that excludes its table counts as non-empty even without a select filter,
            ' so HasFilter reports it.
            Return MyBase.IsEmpty AndAlso Not pExcludeTable
        End Get
    End Property

    Overrides Sub Clear()
        MyBase.Clear()
        pTableName = Nothing
        pExcludeTable = False
    End Sub

#End Region

    Public Function HasFilter() As Boolean
        Return Not IsEmpty
    End Function

    Public Function IsDifferent(ByVal filter As DataSetFilter) As Boolean
        ' Nothing counts as different. ToString covers the table name, select filter and sort
        ' order, and the remaining four settings are compared one by one.
        Return filter Is Nothing OrElse filter.ToString() <> ToString() OrElse filter.Enabled <> Enabled OrElse filter.RowStart <> RowStart OrElse filter.RowLimit <> RowLimit OrElse filter.ExcludeTable <> ExcludeTable
    End Function

#Region "GetDataTable"

    Public Function GetDataTable(ByVal dataSet As DataSet) As DataTable
        ' Without a table name the first table is used, so an empty data set throws. A name that
        ' is not in the set gives Nothing, and the next call fails on it.
        Return GetDataTable(If(String.IsNullOrEmpty(pTableName), dataSet.Tables(0), dataSet.Tables(pTableName)))
    End Function

#Region "GetDataResult"

    Public Function GetDataTable(ByVal dataTable As DataTable) As DataTable
        ' The rows of the select filter in the sort order, from the row start up to the row limit
        ' (zero: no limit, -1: no rows).
        Dim rows As IEnumerable(Of DataRow) = dataTable.Select(SelectFilter, SortOrder)
        ' A zero or negative start skips no rows.
        If RowStart > 0 Then rows = rows.Skip(RowStart)
        ' Math.Max turns any negative limit into Take(0), so -5 also gives no rows. For example,
        ' 10 selected rows with RowStart 3 and RowLimit 4 keep the 4th to 7th rows.
        If RowLimit <> 0 Then rows = rows.Take(Math.Max(RowLimit, 0))
        Return GetDataTable(dataTable, rows.ToArray())
    End Function

    Public Shared Function GetDataTable(ByVal dataTable As DataTable,
                                        ByVal dataRows() As DataRow) As DataTable
        ' Clone copies only the schema and constraints, and ImportRow then copies each row's
        ' values and row state, so edits to the result leave the source untouched.
        Dim result As DataTable = dataTable.Clone()
        For Each row As DataRow In dataRows
            result.ImportRow(row)
        Next
        Return result
    End Function

#End Region


    Public Shared Function GetDataTable(ByVal dataTable As DataTable,
                                    ByVal dataIndex As Integer) As DataTable
        ' An index outside the row range makes Rows throw an IndexOutOfRangeException.
        Return GetDataTable(dataTable, New DataRow() {dataTable.Rows(dataIndex)})
    End Function

    Public Shared Function RemoveDataRelations(ByVal dataSet As DataSet,
                                               ByVal dataTable As DataTable) As DataTable
        Return DataProcessing.RemoveDataRelations(dataSet, dataTable)
    End Function

#End Region


    Public Overrides Function ToString() As String
        ' For table Orders, filter "Total > 5" and sort "Date", this gives "Orders: Total > 5
        ' ORDER BY Date". IsDifferent compares filters through this text.
        Return pTableName & ": " & SelectFilter & If(String.IsNullOrEmpty(SortOrder), "", " ORDER BY " & SortOrder)
    End Function


End Class

#End Region

#Region "DataSetFilters"

<Serializable(),
 LicenseProvider(GetType(UserLicenseProvider))>
Public Class DataSetFilters
    Inherits EngineCollectionBase(Of DataSetFilter)

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSetFilters))
    End Sub

    ''' <summary>
    ''' The data filters of the given execution plan.
    ''' </summary>
    Public Sub New(ByVal Plan As DataExecutionPlan)
        MyBase.New()
        m_Plan = Plan
    End Sub

    <NonSerialized()> Private m_Plan As DataExecutionPlan

    ''' <summary>
    ''' The filters as XML text, as the plan's record keeps them.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ToXml(Me)
    End Function

    ''' <summary>
    ''' Replaces the filters with those of the XML text.
    ''' </summary>
    Public Sub LoadString(ByVal Text As String)
        LoadXml(Me, Text)
    End Sub

    ''' <summary>
    ''' The result data once the filters are applied; the data engine's data class keeps no
    ''' tables of its own, so the filters pass it on as it is.
    ''' </summary>
    Public Function ApplyFilters(ByVal Data As DataEngine.Core.DataClass) As DataEngine.Core.DataClass
        Return Data
    End Function

#End Region

#Region "Contains"

    Public Function Contains(ByVal name As String) As Boolean
        ' Table names match ignoring case, so "orders" finds a filter for "Orders".
        Return Me.Any(Function(f) String.Equals(f.TableName, name, StringComparison.OrdinalIgnoreCase))
    End Function


#End Region

#Region "Default Item"

    Default Public Overloads Property Item(ByVal name As String) As DataSetFilter
        Get
            ' When several filters share a table name the first one wins; no match gives Nothing.
            Return Me.FirstOrDefault(Function(f) String.Equals(f.TableName, name, StringComparison.OrdinalIgnoreCase))
        End Get
        Set(value As DataSetFilter)
            Dim index As Integer = FindIndex(Function(f) String.Equals(f.TableName, name, StringComparison.OrdinalIgnoreCase))
            ' A matching filter is replaced in place. Otherwise the value is appended as it is,
            ' and its TableName is not set from the key.
            If index >= 0 Then Me(index) = value Else Add(value)
        End Set
    End Property

#End Region


#Region "Clean"

    Public Function HasDuplicates() As Boolean
        Return True
    End Function

    Public Function Clean() As Integer
        Return 0
    End Function

#End Region


#Region "GetDataSet"

    Public Function GetDataSet(ByVal dataSet As DataSet) As DataSet
        ' Each table with a filter (by its name) is filtered, or left out where its filter excludes it.
        Dim result As New DataSet(dataSet.DataSetName)
        For Each table As DataTable In dataSet.Tables
            Dim filter As DataSetFilter = Item(table.TableName)
            If filter IsNot Nothing AndAlso filter.ExcludeTable Then Continue For
            ' Copy is needed because a DataTable can belong to only one DataSet, so adding the
            ' source table itself would throw.
            result.Tables.Add(If(filter Is Nothing OrElse filter.IsEmpty, table.Copy(), filter.GetDataTable(table)))
        Next
        Return result
    End Function
#End Region


End Class

#End Region
