Imports System.ComponentModel
''' <summary>
''' Compares two objects of T by the value of one property, read by reflection from each object's
''' runtime type, for use by List(Of T).Sort and other IComparer-based sorts.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> Public Class CollectionSorter(Of T) : Implements System.Collections.Generic.IComparer(Of T)

    ''' <summary>
    ''' Runs once for each closed type before its first use; LicenseManager.Validate throws a
    ''' LicenseException when no license is granted, so no sorter can be created without one.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(CollectionSorter(Of T)))
    End Sub

    Public Sub New(ByVal PropertyName As String)
        Property1 = PropertyName
    End Sub

    Public Sub New(ByVal PropertyName As String, ByVal SortOrder As SortOrder)
        Property1 = PropertyName
        Order = SortOrder
    End Sub

    Private Property1 As String
    ''' <summary>
    ''' True means descending: SortOrder.Desc (1) converts to True and Asc (0) to False, and the
    ''' one-argument constructor leaves it False.
    ''' </summary>
    Private Order As Boolean

    Public Enum SortOrder As Integer
        Asc = 0
        Desc = 1
    End Enum

#Region " Sort-Method "

    Public Function Compare(ByVal x As T, ByVal y As T) As Integer Implements System.Collections.Generic.IComparer(Of T).Compare
        Dim x1 As Type = x.GetType, y1 As Type = y.GetType,
        p1 As System.Reflection.PropertyInfo = x1.GetProperty(Property1),
        u1 As System.Reflection.PropertyInfo = y1.GetProperty(Property1)
        Dim v1 As Object = p1.GetValue(x, Nothing), v2 As Object = u1.GetValue(y, Nothing)
        ' Same-typed IComparable values, or Nothing on either side, go to Comparer.Default, which
        ' sorts Nothing first; mixed types compare their ToString text, so Integer 10 against
        ' String "9" compares "10" with "9" and 10 comes first.
        Dim result As Integer = If(v1 Is Nothing OrElse v2 Is Nothing OrElse (TypeOf v1 Is System.IComparable AndAlso v1.GetType Is v2.GetType), System.Collections.Comparer.Default.Compare(v1, v2), v1.ToString.CompareTo(v2.ToString))
        ' Normalizes to -1, 0 or 1 and flips the sign when Order is True; for 3 against 7 it gives
        ' -1 ascending and 1 descending.
        Compare = If(result = 0, 0, If(result > 0, If(Order, -1, 1), If(Order, 1, -1)))
    End Function

    Public Function Equals(ByVal x As T, ByVal y As T) As Boolean
        Dim x1 As Type = x.GetType, y1 As Type = y.GetType,
        p1 As System.Reflection.PropertyInfo = x1.GetProperty(Property1),
        u1 As System.Reflection.PropertyInfo = y1.GetProperty(Property1)
        ' Equality is by ToString text, not by value or type, so Integer 1 and String "1" are
        ' equal; this overload is not part of IComparer and Compare never calls it.
        Return p1.GetValue(x, Nothing).ToString = u1.GetValue(y, Nothing).ToString
    End Function

#End Region

End Class
