Imports System.Runtime.CompilerServices

Namespace DataReportEngine

    ''' <summary>
    ''' The table extensions that the data set filters (DataSetFilter) use.
    ''' </summary>
    Public Module TableExtensions

        ''' <summary>
        ''' A new table with the same columns that holds the first count rows of the table (a
        ''' filter's row limit). A count of 0 (no limit), or one at least as large as the table,
        ''' gives the table itself; a negative count (-1) gives no rows.
        ''' </summary>
        <Extension()>
        Public Function GetDataTable(ByVal table As DataTable, ByVal count As Integer) As DataTable
            If count = 0 OrElse count >= table.Rows.Count Then Return table
            Dim limited As DataTable = table.Clone()
            For index As Integer = 0 To count - 1
                limited.ImportRow(table.Rows(index))
            Next
            Return limited
        End Function

        ''' <summary>
        ''' Removes from the data set the relations that join the table to another table, with the
        ''' foreign key constraints they made, and returns the table.
        ''' </summary>
        <Extension()>
        Public Function RemoveDataRelations(ByVal table As DataTable, ByVal data As DataSet) As DataTable
            If data Is Nothing Then Return table
            For Each relation As DataRelation In data.Relations.Cast(Of DataRelation)().ToList()
                If relation.ParentTable Is table OrElse relation.ChildTable Is table Then
                    Dim foreignKey As ForeignKeyConstraint = relation.ChildKeyConstraint
                    data.Relations.Remove(relation)
                    If foreignKey IsNot Nothing AndAlso relation.ChildTable.Constraints.Contains(foreignKey.ConstraintName) Then
                        relation.ChildTable.Constraints.Remove(foreignKey)
                    End If
                End If
            Next
            Return table
        End Function

    End Module

End Namespace
