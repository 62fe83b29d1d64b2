' Plugs a folding strategy into the text editor that returns Nothing instead of a fold marker list
' for every document.
Imports MIROVAN.UtilityLibrary
Imports ICSharpCode.TextEditor.Document

Public Class JSonFolding
    Implements IFoldingStrategy

    ''' <summary>
    ''' All three arguments go unread, so the result never depends on the input.
    ''' </summary>
    Public Function GenerateFoldMarkers(ByVal e As IDocument, ByVal t As System.String, ByVal u As System.Object) As System.Collections.Generic.List(Of FoldMarker) Implements IFoldingStrategy.GenerateFoldMarkers
        Return Nothing
    End Function

End Class
