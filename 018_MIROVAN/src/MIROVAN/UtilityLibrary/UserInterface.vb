' Shared user-interface helpers: one shows a color choice, with the color passed ByRef and an
' optional owner form, and one reports whether a form with a given name is open.
Namespace MIROVAN.UtilityLibrary
Public Class UserInterface

	Shared Function ShowColorDialog(ByRef color As Color, Optional ByVal parent As Form = Nothing) As DialogResult
		Return Nothing
	End Function

	Shared Function IsFormOpen(ByVal name As String, Optional ByVal bringToFocus As Boolean = True) As Boolean
		Return Nothing
	End Function

End Class
End Namespace
