' Sets out the count-and-index access a diff needs, returning items as IComparable.
Namespace UtilityLibrary
    Public Interface IDiffList
        Function Count() As Integer
        Function GetByIndex(ByVal index As Integer) As IComparable
    End Interface
End Namespace
