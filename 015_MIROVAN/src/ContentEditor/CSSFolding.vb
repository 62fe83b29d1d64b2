' Plugs into the text editor's folding as a strategy that yields no fold markers.
Imports ICSharpCode.TextEditor.Document

Namespace ContentEditor
Public Class CSSFolding
	Implements IFoldingStrategy

		#Region "IFoldingStrategy Members"
		Public Function GenerateFoldMarkers(ByVal e As IDocument, ByVal p As String, ByVal s As Object) As System.Collections.Generic.List(Of FoldMarker) Implements IFoldingStrategy.GenerateFoldMarkers
			' Gives Nothing, not an empty list, for any arguments.
			Return Nothing
		End Function
		#End Region


End Class
End Namespace
