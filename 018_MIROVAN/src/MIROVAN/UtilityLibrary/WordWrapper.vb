' Shared word-wrapping entry points. One Wrap overload takes a maximum line length and the other
' also takes a newline string, and two private helpers produce string arrays from text passed as
' Object.
Namespace MIROVAN.UtilityLibrary
Public Class WordWrapper

	Public Shared Function Wrap(ByVal text As String, ByVal maxLineLength As Integer) As String
		Return Nothing
	End Function

	Public Shared Function Wrap(ByVal text As String, ByVal maxLineLength As Integer, ByVal newline As String) As String
		Return Nothing
	End Function

	Private Shared Function WrapToArray(ByVal text As Object, ByVal maxLineLength As Integer) As String()
		Return Nothing
	End Function

	Private Shared Function GetTextLines(ByVal text As Object, ByVal maxLineLength As Integer) As String()
		Return Nothing
	End Function

End Class
End Namespace
