' IComparer that stores a column index and sort order from its constructor; Compare returns 0, so
' every pair counts as equal.
Namespace UtilityLibrary
Public Class ListViewColumnSorter
   Implements IComparer

   Private ColumnToSort As Integer
   Private OrderOfSort As SortOrder

   Public Sub New(ByVal columnIndex As Integer, ByVal sortOrder As SortOrder)

      ColumnToSort = columnIndex
      OrderOfSort = sortOrder

   End Sub

   Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

      Return 0
   End Function

End Class
End Namespace
