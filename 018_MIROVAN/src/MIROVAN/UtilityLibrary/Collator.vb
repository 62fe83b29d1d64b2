Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Orders values the way a reader expects: text by the current culture's rules, other
  ''' comparable values by their own order.
  ''' </summary>
  Public NotInheritable Class Collator

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Negative when x sorts before y, 0 when they sort together, positive after. Nothing sorts
    ''' first; two values that are not both text compare through IComparable when x has it, and
    ''' by their text otherwise.
    ''' </summary>
    Public Shared Function CollationCompare(ByVal x As Object, ByVal y As Object) As Integer
      If x Is Nothing OrElse y Is Nothing Then
        Return If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
      End If
      If TypeOf x Is String AndAlso TypeOf y Is String Then
        Return Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(CStr(x), CStr(y))
      End If
      If TypeOf x Is IComparable AndAlso x.GetType() Is y.GetType() Then
        Return DirectCast(x, IComparable).CompareTo(y)
      End If
      Return Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(x.ToString(), y.ToString())
    End Function

  End Class

End Namespace
