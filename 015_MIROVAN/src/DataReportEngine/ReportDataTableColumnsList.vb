' Supplies the drop-down list of column names that the property grid offers for a report data
' column's Name, as a string TypeConverter whose values are exclusive. Load builds the names once
' into a shared cache, and every later call reuses that cache until Clear empties it. The table
' that Load reads comes from the shared TableName, which can only be set while it is empty. The
' parameterless Load reads that table from ReportItemEditor.GlobalReport and then, if the editor's
' current control is a data table matrix, adds names from that control according to its edit mode.
' Load(Report) does the table step alone for a given report. To switch tables, call Clear, then
' set TableName, then let the values be requested.
Imports System.ComponentModel

Namespace DataReportEngine

    ''' <summary>
    ''' Defines the <see cref="ReportDataTableColumns"/> <see cref="ReportDataTableColumnsList"/> Type <see cref="TypeConverter"/> object.
    ''' </summary>
    Public Class ReportDataTableColumnsList
        Inherits System.ComponentModel.StringConverter

        ''' <summary>
        ''' Shared cache of the names built by Load. While it is not Nothing, every Load overload
        ''' returns at once, so a new list is built only after Clear. If a build finds no name, the
        ''' cache stays Nothing and the next Load scans again.
        ''' </summary>
        Private Shared DataColumnsType As String()
        ''' <summary>
        ''' Backing field for TableName; it is emptied only by Clear.
        ''' </summary>
        Private Shared DataTableName As String
        Public Shared Property TableName As String
            Get
                Return DataTableName
            End Get
            Set(value As String)
                ' Assigns only when no name is held yet, so once a table is chosen, later
                ' assignments are ignored until Clear resets it; this keeps the cached names and
                ' the table they came from in step.
                If DataTableName Is Nothing Then DataTableName = value
            End Set
        End Property
        ''' <summary>
        ''' Read-only view of the cache; it is Nothing until some Load has stored at least one name.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> _
        Public Shared ReadOnly Property DataColumns As String()
            Get
                Return DataColumnsType
            End Get
        End Property
        ''' <summary>
        ''' The only way to make Load rebuild the list or to make TableName accept a different
        ''' table.
        ''' </summary>
        Public Shared Sub Clear()
            DataColumnsType = Nothing
            DataTableName = Nothing
        End Sub
        Public Shared Sub Load()
            ' A filled cache means the list is already built, so no report or editor state is read
            ' again.
            If Not (DataColumnsType Is Nothing) Then
                Return
            End If
            Dim columns As String() = Nothing
            ' Everything below, the matrix editor step included, runs only when a global report is
            ' set; without one the cache is assigned Nothing.
            If Not (ReportItemEditor.GlobalReport Is Nothing) Then
                With ReportItemEditor.GlobalReport
                    If Not (.DataTables Is Nothing) Then
                        If .DataTables.Count <> 0 Then
                            ' HasItem guards the indexer, so a TableName that names no table in
                            ' the report leaves the table step empty but still lets the editor
                            ' step run.
                            If .DataTables.HasItem(TableName) Then
                                With .DataTables(TableName)
                                    If Not (.Columns Is Nothing) Then
                                        If .Columns.Count <> 0 Then
                                            'Exclude Aggregates and Calculated Columns
                                            If .Columns.HasComplexColumns Then
                                                ' Reached only when at least one column is aggregate
                                                ' or calculated. Those columns are dropped, along
                                                ' with hidden columns and columns whose names are
                                                ' empty or whitespace only, and the rest keep their
                                                ' table order.
                                                For Each column As ReportDataTableColumn In .Columns
                                                    If column.IsAggregate OrElse column.IsCalculated Then
                                                        Continue For
                                                    Else
                                                        If column.Hidden Then
                                                            Continue For
                                                        Else
                                                            If String.IsNullOrEmpty(column.Name) Then
                                                                Continue For
                                                            Else
                                                                If column.Name.Trim() = String.Empty Then
                                                                    Continue For
                                                                Else
                                                                    ' Grows the array by one slot per name. From Nothing
                                                                    ' the upper bound is 0, giving one element; with two
                                                                    ' names the bound becomes 2, giving three elements.
                                                                    ' Either way the new name goes into the last slot.
                                                                    ReDim Preserve columns(If(columns Is Nothing, 0, columns.Length))
                                                                    columns(columns.Length - 1) = column.Name
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' With no aggregate or calculated column, the names
                                                ' are copied as they stand, hidden columns and blank
                                                ' names included, and a null column gives a Nothing
                                                ' entry.
                                                columns = .Columns.Names
                                            End If
                                        End If
                                    End If
                                End With
                            End If
                        End If
                    End If
                    ' The editor step appends to whatever the table step found, and it runs even
                    ' when that step found nothing.
                    If Not (ReportItemEditor.GlobalEditor Is Nothing) Then
                        If Not (ReportItemEditor.GlobalEditor.Control Is Nothing) Then
                            Dim MyControl As ReportDataTableMatrixControl = Nothing
                            ' Only a data table matrix control contributes names; any other
                            ' control type leaves through the Case Else below.
                            Select Case ReportItemEditor.GlobalEditor.Control.ReportItemControlType
                                Case ReportItemControl.ReportItemControlTypes.DataTableMatrix
                                    ' The Select on ReportItemControlType makes this cast match
                                    ' the control's declared type.
                                    MyControl = CType(ReportItemEditor.GlobalEditor.Control, ReportDataTableMatrixControl)
                                    With MyControl
                                        ' The edit mode chooses the source. In DataColumns mode it
                                        ' offers data column headers that no row uses yet; in
                                        ' HeaderColumns mode it offers every usable header column.
                                        Select Case .DataColumnEditMode
                                            Case ReportDataTableMatrixControl.EditModes.DataColumns
                                                If Not (.DataColumnColumns Is Nothing) Then
                                                    If .DataColumnColumns.Count <> 0 Then
                                                        'Exclude Already Selected Columns
                                                        Dim selected As String() = Nothing
                                                        ' First collects the names of enabled cells in rows
                                                        ' that are not hidden and have a non-blank header;
                                                        ' these count as the columns already placed.
                                                        For Each row As ReportDataTableRow In .DataColumnRows
                                                            If row Is Nothing Then Continue For
                                                            With row
                                                                If .Hidden Then
                                                                    Continue For
                                                                Else
                                                                    If String.IsNullOrEmpty(row.Header) Then
                                                                        Continue For
                                                                    Else
                                                                        If row.Header.Trim() = String.Empty Then
                                                                            Continue For
                                                                        Else
                                                                            If Not (row.Columns Is Nothing) Then
                                                                                If row.Columns.Count <> 0 Then
                                                                                    For Each cell As ReportDataTableDataColumn In row.Columns
                                                                                        If cell Is Nothing Then Continue For
                                                                                        With cell
                                                                                            If Not .Enabled Then
                                                                                                Continue For
                                                                                            Else
                                                                                                ' Same grow-by-one pattern as above; the cell names
                                                                                                ' are stored without trimming.
                                                                                                ReDim Preserve selected(If(selected Is Nothing, 0, selected.Length))
                                                                                                selected(selected.Length - 1) = .Name
                                                                                            End If
                                                                                        End With
                                                                                    Next
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End With
                                                        Next
                                                        'Exclude Already Available Column Headers
                                                        For Each column As ReportDataTableColumn In .DataColumnColumns
                                                            If column Is Nothing Then Continue For
                                                            With column
                                                                If .Hidden Then
                                                                    Continue For
                                                                Else
                                                                    If String.IsNullOrEmpty(column.Name) Then
                                                                        Continue For
                                                                    Else
                                                                        If column.Name.Trim() = String.Empty Then
                                                                            Continue For
                                                                        Else
                                                                            ' A column is offered only if its trimmed name is
                                                                            ' not among the selected names. For example, enabled
                                                                            ' cells named "Qty" and "Price" against columns
                                                                            ' "Qty" and "Total" add only "Total". Because the
                                                                            ' selected names are not trimmed, a cell named "Qty
                                                                            ' " would not exclude a column named "Qty".
                                                                            If selected Is Nothing OrElse Array.IndexOf(selected, .Name.Trim()) < 0 Then
                                                                                ReDim Preserve columns(If(columns Is Nothing, 0, columns.Length))
                                                                                columns(columns.Length - 1) = .Name
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End With
                                                        Next
                                                    End If
                                                End If
                                            ' Adds every header column that is not null, not
                                            ' hidden and has a non-blank name, with no check
                                            ' against the rows.
                                            Case ReportDataTableMatrixControl.EditModes.HeaderColumns
                                                If Not (.HeaderColumns Is Nothing) Then
                                                    If .HeaderColumns.Count <> 0 Then
                                                        'Exclude Already Available Column Headers
                                                        For Each column As ReportDataTableColumn In .HeaderColumns
                                                            If column Is Nothing Then Continue For
                                                            With column
                                                                If .Hidden Then
                                                                    Continue For
                                                                Else
                                                                    If String.IsNullOrEmpty(column.Name) Then
                                                                        Continue For
                                                                    Else
                                                                        If column.Name.Trim() = String.Empty Then
                                                                            Continue For
                                                                        Else
                                                                            ReDim Preserve columns(If(columns Is Nothing, 0, columns.Length))
                                                                            columns(columns.Length - 1) = .Name
                                                                        End If
                                                                    End If
                                                                End If
                                                            End With
                                                        Next
                                                    End If
                                                End If
                                            ' Returns before the cache is assigned, so names
                                            ' already gathered from the table are dropped and the
                                            ' cache stays Nothing.
                                            Case Else
                                                Return
                                        End Select
                                    End With
                                ' Any non-matrix control also returns before the assignment, with
                                ' the same effect on the cache.
                                Case Else
                                    Return
                            End Select
                        End If
                    End If
                End With
            End If
            ' May store Nothing when no step added a name, which lets the next call try again.
            DataColumnsType = columns
        End Sub
        ''' <summary>
        ''' Runs the same table scan as the parameterless Load, but on the given report and without
        ''' the matrix editor step. It shares the cache, so it does nothing while a list is held.
        ''' </summary>
        Public Shared Sub Load(ByVal e As Report)
            If Not (DataColumnsType Is Nothing) Then
                Return
            End If
            Dim columns As String() = Nothing
            If Not (e Is Nothing) Then
                With e
                    If Not (.DataTables Is Nothing) Then
                        If .DataTables.Count <> 0 Then
                            If .DataTables.HasItem(TableName) Then
                                With .DataTables(TableName)
                                    If Not (.Columns Is Nothing) Then
                                        If .Columns.Count <> 0 Then
                                            'Exclude Aggregates and Calculated Columns
                                            If .Columns.HasComplexColumns Then
                                                ' Same filter as the parameterless Load: aggregate,
                                                ' calculated, hidden and blank-named columns are
                                                ' skipped.
                                                For Each column As ReportDataTableColumn In .Columns
                                                    If column.IsAggregate OrElse column.IsCalculated Then
                                                        Continue For
                                                    Else
                                                        If column.Hidden Then
                                                            Continue For
                                                        Else
                                                            If String.IsNullOrEmpty(column.Name) Then
                                                                Continue For
                                                            Else
                                                                If column.Name.Trim() = String.Empty Then
                                                                    Continue For
                                                                Else
                                                                    ReDim Preserve columns(If(columns Is Nothing, 0, columns.Length))
                                                                    columns(columns.Length - 1) = column.Name
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' As above, the plain name list is used unfiltered
                                                ' when no column is aggregate or calculated.
                                                columns = .Columns.Names
                                            End If
                                        End If
                                    End If
                                End With
                            End If
                        End If
                    End If
                End With
            End If
            DataColumnsType = columns
        End Sub
        ''' <summary>
        ''' Follows the same cache rule. With a table it returns without storing anything; with
        ''' Nothing it stores Nothing.
        ''' </summary>
        Public Shared Sub Load(ByVal e As System.Data.DataTable)
            If Not (DataColumnsType Is Nothing) Then
                Return
            End If
            Dim columns As String() = Nothing
            If Not (e Is Nothing) Then
                With e
                    Return
                End With
            End If
            DataColumnsType = columns
        End Sub

        ''' <summary>
        ''' Calls the parameterless Load before every lookup. A held list is returned directly, and
        ''' an empty cache triggers a fresh scan of the global report and editor. A list built by
        ''' Load(Report) is used here only if it was built before this call.
        ''' </summary>
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
            Load()
            Return New StandardValuesCollection(DataColumns)
        End Function
        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        ''' <summary>
        ''' Exclusive values make the property grid accept only the listed names, not free text.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

    End Class

End Namespace
