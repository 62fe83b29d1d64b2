' Implementers expose a count and IComparable items by index; Count is a method, not a property.
Namespace MIROVAN.UtilityLibrary
    Public Interface IDiffList
        Function Count() As Integer
        Function GetByIndex(ByVal index As Integer) As IComparable
    End Interface
End Namespace
