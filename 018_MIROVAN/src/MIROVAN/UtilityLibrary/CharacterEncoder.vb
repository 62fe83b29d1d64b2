' Exposes one shared Encode function that takes and returns a string; the class holds no state.
Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Special Character Encoding
  ''' </summary>
  Public Class CharacterEncoder

#Region "Class Functions"

    Public Shared Function Encode(ByVal DataString As String) As String

      Dim Result As String = Nothing

      Return Result
    End Function

#End Region

  End Class

End Namespace
