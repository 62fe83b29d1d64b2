' Value helpers that take Object arguments. As written, both checks return True, ToSafeString
' returns Nothing, and ToSafeInteger returns 0 for any input.
Imports MIROVAN
Namespace Global.ValueHelpers
Module ValueConversion
  Public Function IsValidValue(ByVal value As Object) As Boolean
    Return True
  End Function

  Public Function ToSafeString(ByVal value As Object) As String
    Return Nothing
  End Function

  Public Function IsEmptyValue(ByVal value As Object) As Boolean
    Return True
  End Function

  Public Function ToSafeInteger(ByVal value As Object) As Integer
    Return 0
  End Function
End Module
End Namespace
