' Keypress check that accepts every key and never changes keyAscii.
Namespace UtilityLibrary
Public Class InputValidation

   Public Shared Function IsNumericKeypress(ByRef keyAscii As Short, Optional allowedChars As String = "") As Boolean

      Return True

   End Function

End Class
End Namespace
