Imports System.Data
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Namespace DataReportEngine
Public Class DataSetExtensions

    Enum PivotFunction
        None = 0
        Sum = 1
        Subtract = 2
        Average = 3
        Average_Non_Zero = 4
        Count = 5
        Max = 6
        Min = 7
        First = 8
        Last = 9
        Exists = 10
        Diff_First = 11
        Diff_Last = 12
        Range = 13
        StdDev = 14
        Variance = 15
        Geometric_Mean = 16
        Mode = 17
        RMS = 18
        Entropy = 19
    End Enum

    Public Overloads Function PivotData(t As DataTable, ByVal RowField As String, ByVal ColumnField As String, ByVal Aggregate As PivotFunction, ByVal DecimalPlaces As Integer, ByVal ParamArray ColumnFields As String()) As DataTable

        Return PivotData(t, RowField, ColumnField, Aggregate, DecimalPlaces, True, ColumnFields)

    End Function
    Public Overloads Function PivotData(t As DataTable, ByVal RowField As String, ByVal ColumnField As String, ByVal Aggregate As PivotFunction, ByVal DecimalPlaces As Integer, ByVal [as] As Boolean, ByVal ParamArray columnFields As String()) As DataTable
        'Cannot have a column named "" therefore switchout any empty column header with a 5 space string
        'Warning - This could cause an issue if your column header is "     " exactly (5 spaces)
        If RowField = "" Then
            RowField = "     "
        End If
        If ColumnField = "" Then
            ColumnField = "     "
        End If
        'Create a new DataTable to hold the expanded data
        Dim expandedTable As New DataTable("ExpandedData")

        'Add columns if not exist -------------------------------------------------------------------------------------
        If expandedTable.Columns.Count = 0 Then

            'Set the initial column for the values
            expandedTable.Columns.Add(RowField, t.Columns(RowField).DataType)

            'Group by each row field
            Dim groupedItems = From r In t.AsEnumerable() Group By ID = r.Field(Of Object)(RowField) Into Group Select ID
            For Each groupedItem In groupedItems
                If Not "" Is groupedItem Then
                    expandedTable.Rows.Add(groupedItem)
                End If
            Next '-----------------------------------------------------------------------------------------------------------------------------------------
            'Add a new column for each block
            Dim groupedItems2 = From r In t.AsEnumerable() Group By ID = r.Field(Of Object)(ColumnField) Into Group Select New With {.ID = ID, .Items = Group}
            For Each groupedItem In groupedItems2

                'Add a new column to our expanded table (Incase of duplicates add a space)
                Dim columnName As String = groupedItem.ID
                If expandedTable.Columns.Contains(columnName) Then
                    columnName += " "
                End If
                'Only add new columns if the colum name is not equal to ""
                If columnName <> "" Then
                    If [as] Then
                        expandedTable.Columns.Add(columnName, GetType(System.String))
                    Else
                        Select Case Aggregate
                            Case PivotFunction.None
                                If columnFields.Length <> 0 Then
                                    expandedTable.Columns.Add(columnName, t.Columns(columnFields(0)).DataType)
                                End If
                            Case PivotFunction.Count
                                expandedTable.Columns.Add(columnName, GetType(System.Double))
                            Case PivotFunction.First
                                If columnFields.Length <> 0 Then
                                    expandedTable.Columns.Add(columnName, t.Columns(columnFields(0)).DataType)
                                End If
                            Case PivotFunction.Last
                                If columnFields.Length <> 0 Then
                                    expandedTable.Columns.Add(columnName, t.Columns(columnFields(0)).DataType)
                                End If
                            Case PivotFunction.Max
                                If columnFields.Length <> 0 Then
                                    expandedTable.Columns.Add(columnName, t.Columns(columnFields(0)).DataType)
                                End If
                            Case PivotFunction.Min
                                If columnFields.Length <> 0 Then
                                    expandedTable.Columns.Add(columnName, t.Columns(columnFields(0)).DataType)
                                End If
                            Case PivotFunction.Sum
                                expandedTable.Columns.Add(columnName, GetType(System.Double))
                            Case PivotFunction.Subtract
                                expandedTable.Columns.Add(columnName, GetType(System.Double))

                            Case PivotFunction.Average
                                expandedTable.Columns.Add(columnName, GetType(System.Double))
                            Case PivotFunction.Average_Non_Zero
                                expandedTable.Columns.Add(columnName, GetType(System.Double))
                            Case PivotFunction.RMS
                                expandedTable.Columns.Add(columnName, GetType(System.Double))
                        End Select
                    End If
                End If

            Next
        End If '--------------------------------------------------------------------------------------------------------------------------------------------


        'Add rows if not exist --------------------------------------------------------------------------------------------------------------------------
        Dim groupedRows = From r In t.AsEnumerable() Group By ID = r.Field(Of Object)(RowField) Into Group Select New With {.ID = ID, .Items = Group}
        For Each groupedRow In groupedRows
            Dim rowValue As Object = groupedRow.ID

            'Get or Create the expanded row
            Dim expandedRow As DataRow = Nothing

            If [as] Then
                expandedRow = (From r In expandedTable.AsEnumerable() Where CStr(r.Field(Of Object)(RowField)) = rowValue).FirstOrDefault
            Else
                expandedRow = (From r In expandedTable.AsEnumerable() Where r.Field(Of Object)(RowField) = rowValue).FirstOrDefault
            End If


            'Add the row
            If expandedRow Is Nothing Then
                expandedRow = expandedTable.Rows.Add()
                'Set the column to the Row ID
                expandedRow(RowField) = rowValue
            End If

            'Group and join each column
            Dim groupedColumns As IEnumerable(Of Object) = Nothing

            groupedColumns = From r In groupedRow.Items Group By ID = r.Field(Of Object)(ColumnField) Into Group Select ID

            'Begin value population
            For Each groupedColumn In groupedColumns
                Dim columnValue As Object = groupedColumn
                'Determine Column Name
                Dim columnName As String = columnValue

                If expandedTable.Columns.Contains(columnName) AndAlso ([as] OrElse Aggregate = PivotFunction.None) Then

                    'Begin Select Query [Cannot Group Select] - This will select a block of rows (Which we will filter later)
                    If columnFields.Length <> 0 Then
                        If [as] Then
                            Dim selectedRows = From r In groupedRow.Items.AsEnumerable() Where CStr(r.Field(Of Object)(ColumnField)) = columnValue

                            'Select All Columns
                            For Each selectedRow In selectedRows
                                For Each selectedColumn In columnFields
                                    expandedRow(columnName) = selectedRow(selectedColumn)
                                Next
                            Next

                            'End Column Value Select Function
                        Else
                            Dim selectedRows = From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue
                            'Select All Columns
                            For Each selectedRow In selectedRows
                                For Each selectedColumn In columnFields
                                    expandedRow(columnName) = selectedRow(selectedColumn)
                                Next
                            Next
                        End If
                    End If


                ElseIf expandedTable.Columns.Contains(columnName) Then
                    Select Case Aggregate
                        Case PivotFunction.None

                        Case PivotFunction.Count
                            expandedRow(columnName) = Function()
                                                          Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Count
                                                      End Function()
                        Case PivotFunction.First
                            If columnFields.Length <> 0 Then
                                expandedRow(columnName) = Function()
                                                              Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue)(0)(columnFields(0))
                                                          End Function()
                            End If

                        Case PivotFunction.Last
                            If columnFields.Length <> 0 Then
                                expandedRow(columnName) = Function()
                                                              Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Last()(columnFields(0))
                                                          End Function()
                            End If

                        Case PivotFunction.Min
                            If columnFields.Length <> 0 Then
                                expandedRow(columnName) = Function()
                                                              Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Min(Function(x) x.Field(Of Object)(columnFields(0)))
                                                          End Function()
                            End If

                        Case PivotFunction.Max
                            If columnFields.Length <> 0 Then
                                expandedRow(columnName) = Function()
                                                              Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Max(Function(x) x.Field(Of Object)(columnFields(0)))
                                                          End Function()
                            End If

                        Case PivotFunction.Sum
                            Dim tempField = columnFields(0)
                            'if all values then use sum else subtract
                            expandedRow(columnName) = Function()
                                                          Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Sum(Function(x) CDbl(x.Field(Of Object)(tempField)))
                                                      End Function()

                        Case PivotFunction.Subtract
                            Dim tempField = columnFields(0)
                            'if all values then use sum else subtract
                            expandedRow(columnName) = Function()
                                                          Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Select(Function(x) CDbl(x.Field(Of Object)(tempField))).Aggregate(Function(a, b) a - b)
                                                      End Function()

                        Case PivotFunction.Average
                            Dim tempField = columnFields(0)
                            expandedRow(columnName) = Function()
                                                          Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Average(Function(x) CDbl(x.Field(Of Object)(tempField)))
                                                      End Function()
                        Case PivotFunction.Average_Non_Zero
                            Dim tempField = columnFields(0)
                            expandedRow(columnName) = Function()
                                                          Return (From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Select(Function(x) CDbl(x.Field(Of Object)(tempField))).Where(Function(v) v <> 0).DefaultIfEmpty(0).Average()
                                                      End Function()
                        Case PivotFunction.RMS
                            Dim tempField = columnFields(0)
                            expandedRow(columnName) = Function()
                                                          Return Math.Sqrt((From r In groupedRow.Items.AsEnumerable() Where r.Field(Of Object)(ColumnField) = columnValue).Average(Function(x) CDbl(x.Field(Of Object)(tempField)) ^ 2))
                                                      End Function()

                    End Select

                End If

            Next 'Column population

        Next 'Row population


        Return expandedTable


    End Function
    Private Function TransposeFields(ByVal fields As String()) As String()
        'Transpose each field e.g MySum = Sum(MyValueField)

    End Function
    Private Function PerformAggregateFunction(ByVal t As DataTable, RowField As String, ColumnField As String, ByVal f As PivotFunction)

    End Function

    Public Shared Function GetUnicodeFormattedColumnName(ByVal s As String) As String

        Return s.Replace("'", "''")

    End Function

End Class
End Namespace
