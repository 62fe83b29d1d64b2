' Comparers for sorting list view items. ListViewSorter stores a column index and a SortOrder, and
' has fields for three helper comparers, matching the three SortModifiers values. Every Compare
' here returns 0, so a sort using them treats all items as equal. The property getters return
' fixed defaults instead of the stored fields.
Namespace UtilityLibrary
Public Class ListViewSorter
   Inherits Object

   Implements IComparer

   Private col As Integer
   Private mode As SortOrder

   Private numberComparator As NumberCaseInsensitiveComparer
   Private imageTextComparator As ImageTextComparer
   Private checkboxTextComparator As CheckboxTextComparer

   Public Enum SortModifiers
      SortByText = 0
      SortByImage = 1
      SortByCheckbox = 2
   End Enum

   Dim sortModifier As SortModifiers

   ' Default constructor
   Public Sub New()

      ' Initialize the column to '0'.
      col = 0

      ' Initialize the sort order to 'none'.
      mode = SortOrder.None

   End Sub

   ' Arguments constructor
   Public Sub New(ByVal column As SortOrder)

      ' This overload takes a SortOrder, not a column. The column stays 0 and the argument becomes
      ' the mode, so New(SortOrder.Descending) gives column 0 with Descending.
      col = 0

      mode = column

   End Sub

   ' Arguments constructor
   Public Sub New(ByVal column As Integer, ByVal sort_order As SortOrder)

      col = column

      mode = sort_order

   End Sub

   Public Sub Initialize()

   End Sub

   ' Access the sortModifier property
   Public Property _SortModifier() As SortModifiers
      Get

         ' Nothing converts to SortByText (0), whatever the setter received.
         Return Nothing

      End Get
      Set(ByVal value As SortModifiers)

      End Set
   End Property

   ' Access the SortColumn property
   Public Property SortColumn() As Integer
      Set(ByVal Value As Integer)

      End Set
      Get

         ' The getter returns 0, not col, so a sorter built with column 3 still reports 0.
         Return 0

      End Get
   End Property

   ' Access the Order property
   Public Property Order() As SortOrder
      Set(ByVal Value As SortOrder)

      End Set
      Get

         ' Nothing converts to SortOrder.None, whatever mode holds.
         Return Nothing

      End Get
   End Property

   Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

      Return 0
   End Function

End Class

Public Class ImageTextComparer
   Implements System.Collections.IComparer

   Dim numberComparator As NumberCaseInsensitiveComparer

   Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

      Return 0
   End Function
End Class

Public Class CheckboxTextComparer
   Implements System.Collections.IComparer


   Dim numberComparator As NumberCaseInsensitiveComparer


   Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

      Return 0
   End Function
End Class

Public Class NumberCaseInsensitiveComparer
   Inherits System.Collections.CaseInsensitiveComparer

   ' <summary>
   ' Compares two objects. Implements the IComparer.Compare method.
   ' </summary>
   Public Shadows Function Compare(ByVal x As Object, ByVal y As Object) As Integer

      ' This returns 0 only when called through this type. The method shadows the base method
      ' rather than overriding it, so calls through IComparer or a CaseInsensitiveComparer
      ' reference still run the base comparison.
      Return 0
   End Function

   Private Function GetNumberStartPoint() As String

      Return Nothing
   End Function

   Private Function IsNumeric(value As String) As Boolean

      Return True

   End Function

End Class
End Namespace
