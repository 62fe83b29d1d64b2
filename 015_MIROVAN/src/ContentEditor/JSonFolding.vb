Imports ICSharpCode.TextEditor.Document

Namespace ContentEditor
    ''' <summary>
    ''' Folding strategy for the ICSharpCode text editor, which supplies fold markers through
    ''' IFoldingStrategy.
    ''' </summary>
    Public Class JSonFolding
        Implements IFoldingStrategy
		
		#Region "ICSharpCode.TextEditor.Document.IFoldingStrategy interface implementation"
		
		Public Function GenerateFoldMarkers(ByVal e As IDocument, ByVal p As String, ByVal s As Object) As System.Collections.Generic.List(Of FoldMarker) Implements IFoldingStrategy.GenerateFoldMarkers
			' All three arguments are ignored, and Nothing is returned rather than an empty list.
			Return Nothing
		End Function
		
		#End Region
		
    End Class
End Namespace
