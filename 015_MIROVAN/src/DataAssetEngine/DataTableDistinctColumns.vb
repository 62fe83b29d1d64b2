' Supplies column and table names for editing data settings. The collection class merges its own
' distinct-column entries with a table's columns into one ordered name list. The two
' StringConverter classes keep the last loaded table or data set in shared fields and offer its
' column or table names as a fixed drop-down list in a property grid. Load must run before the
' list is shown. Because the state is shared, every property using the same converter sees the
' same names until the next Load or Clear.
Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Linq
Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    ''' <summary>
    ''' Collection of distinct-column entries that can be turned into a full column-name list for a
    ''' table.
    ''' </summary>
    <Serializable()> Public Class DataTableDistinctColumns
        Inherits EngineCollectionBase(Of DataTableDistinctColumn)

#Region " Methods - Public "
        ''' <summary>
        ''' Uses the collection's own DataTable, so the result follows whatever table that property
        ''' holds at call time.
        ''' </summary>
        Public Function ToColumnNames() As String()
            Return ToColumnNames(Me.DataTable)
        End Function

        Public Function ToColumnNames(ByVal e As DataTable) As String()
            Dim columnNames As New List(Of String)
            Dim index As Integer

            ' A disposed collection yields an empty array, not Nothing, and the table's columns
            ' are not added either.
            If (Me.m_isDisposed) Then
                Return (columnNames.ToArray)
            End If

            ' With no entries the table's columns are skipped too, so an empty collection never
            ' lists the table's columns.
            If Me.Count = Zero Then
                Return (columnNames.ToArray)
            End If

            ' First pass takes the collection's entries in order, skipping Nothing entries and
            ' names already taken; List.Contains compares with case, so "Name" and "name" both
            ' stay.
            For Each distinctColumn As DataTableDistinctColumn In Me.InnerList
                Dim distinctName As String

                If distinctColumn Is Nothing Then Continue For
                distinctName = distinctColumn.ColumnName

                If (columnNames.Contains(distinctName)) Then Continue For
                columnNames.Add(distinctName)
            Next distinctColumn

            ' Second pass appends table columns not yet listed, so collection names come first.
            ' Example: entries B, B and table columns A, B, C give B, A, C.
            For Each column As DataColumn In e.Columns
                Dim tableColumnName As String

                tableColumnName = column.ColumnName

                If (columnNames.Contains(tableColumnName)) Then Continue For
                columnNames.Add(tableColumnName)
            Next column

            ' Clean-up runs after de-duplication: an empty or Nothing name is replaced by one from
            ' GetNewColumnName, and every other name is trimmed in place.
            For index = 0 To columnNames.Count - 1 Step 1
                If String.IsNullOrEmpty(columnNames(index)) Then
                    columnNames(index) = GetNewColumnName(("Column"))
                    Continue For
                End If

                columnNames(index) = columnNames(index).Trim
            Next index

            Return (columnNames.ToArray)
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Property-grid converter that offers the column names of one shared table as the only allowed
    ''' values.
    ''' </summary>
    Public Class DataTableColumnsList
        Inherits StringConverter

#Region " Class Member Declarations "
        ''' <summary>
        ''' Names captured by the last Load; Nothing until a table with at least one column is
        ''' loaded.
        ''' </summary>
        Private Shared m_DataColumns As String()
        Private Shared m_DataTable As DataTable = Nothing
        Private Shared m_TableName As String
#End Region

#Region " Class Property Declarations "
        Public Shared Property DataTable() As DataTable
            Get
                Return (m_DataTable)
            End Get
            Set(ByVal Value As DataTable)
                m_DataTable = (Value)
            End Set
        End Property

        Public Shared Property TableName() As String
            Get
                Return (m_TableName)
            End Get
            Set(ByVal Value As String)
                m_TableName = (Value)
            End Set
        End Property

        <XmlIgnoreAttribute()> Public Shared ReadOnly Property DataColumns() As String()
            Get
                Return (m_DataColumns)
            End Get
        End Property
#End Region

#Region " Class Method Declarations "
        Public Shared Sub Clear()
            m_DataColumns = Nothing
            m_DataTable = Nothing
            m_TableName = Nothing
        End Sub

        ''' <summary>
        ''' Reloads from the table already held, which refreshes the names after that table's
        ''' columns change.
        ''' </summary>
        Public Shared Sub Load()
            Load(DataTableColumnsList.DataTable)
        End Sub

        Public Shared Sub Load(ByVal e As DataTable)
            Dim columnNames As New List(Of String)
            Dim index As Integer

            ' Old names are dropped first, so a Nothing table or a table with no columns leaves
            ' DataColumns as Nothing rather than the previous names.
            m_DataColumns = Nothing
            DataTableColumnsList.DataTable = e

            m_TableName = Nothing
            If (DataTableColumnsList.DataTable Is Nothing) Then Exit Sub

            ' The table name is kept even when the table has no columns.
            m_TableName = DataTableColumnsList.DataTable.TableName
            If (e.Columns.Count = Zero) Then Exit Sub

            columnNames.Capacity = e.Columns.Count
            ' Names are copied in column order; a later change to the table is not seen until Load
            ' runs again.
            For index = 0 To e.Columns.Count - 1 Step 1
                columnNames.Add(e.Columns(index).ColumnName)
            Next index

            m_DataColumns = (columnNames.ToArray)
        End Sub
#End Region

#Region " StringConverter Overrides "
        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim values As New List(Of String)

            values.Clear()

            ' With no loaded names the list is empty, with no blank entry.
            If DataTableColumnsList.DataColumns Is Nothing Then
                Return (New StandardValuesCollection(values.ToArray))
            End If

            If (DataTableColumnsList.DataColumns.Length = Zero) Then
                Return (New StandardValuesCollection(values.ToArray))
            End If

            ' A leading empty entry lets the user pick no column. Example: a table with columns Id
            ' and Total gives blank, Id, Total.
            values.Add(String.Empty)
            values.AddRange(DataTableColumnsList.DataColumns)

            Return (New StandardValuesCollection(values.ToArray))
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function

        ''' <summary>
        ''' True makes the list exclusive, so the grid offers a drop-down without free text entry.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Same drop-down pattern as DataTableColumnsList, but listing the table names of one shared
    ''' DataSet.
    ''' </summary>
    Public Class DataTablesList
        Inherits StringConverter


#Region " Shared Member Declarations "
        Private Shared m_DataSource As DataSet
        Private Shared m_DataTables As String() = Nothing
#End Region

#Region " Shared Property Declarations "
        Public Shared ReadOnly Property DataSource() As DataSet
            Get
                Return (m_DataSource)
            End Get
        End Property

        Public Shared ReadOnly Property DataTables() As String()
            Get
                Return (m_DataTables)
            End Get
        End Property
#End Region

#Region " Shared Method Declarations "
        Public Shared Sub Clear()
            m_DataSource = Nothing
        End Sub

        Public Shared Sub Load(ByVal e As DataSet)
            Dim tableNames As New List(Of String)
            Dim index As Integer

            ' Both fields are reset before the check, so Load(Nothing) leaves no data set and no
            ' names.
            m_DataSource = Nothing
            m_DataTables = Nothing

            If (e Is Nothing) Then Exit Sub

            m_DataSource = e

            ' A data set with no tables stores an empty array, which the drop-down shows as an
            ' empty list.
            For index = 0 To e.Tables.Count - 1 Step 1
                tableNames.Add(e.Tables(index).TableName)
            Next index

            m_DataTables = (tableNames.ToArray)
        End Sub

        ''' <summary>
        ''' A table that belongs to no data set is ignored, and the names from the previous Load
        ''' stay in place.
        ''' </summary>
        Public Shared Sub Load(ByVal e As DataTable)
            If (e Is Nothing) Then Exit Sub
            If (e.DataSet Is Nothing) Then Exit Sub
            Call Load(e.DataSet)
        End Sub
#End Region

#Region " StringConverter Overrides "
        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim values As New List(Of String)

            values.Clear()

            If DataTablesList.DataTables Is Nothing Then
                Return (New StandardValuesCollection(values.ToArray))
            End If

            If (DataTablesList.DataTables.Length = Zero) Then
                Return (New StandardValuesCollection(values.ToArray))
            End If

            ' As for columns, a leading empty entry lets the user choose no table.
            values.Add(String.Empty)
            values.AddRange(DataTablesList.DataTables)

            Return (New StandardValuesCollection(values.ToArray))
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return (True)
        End Function
#End Region

    End Class

End Namespace
