' Provides a folding strategy for the ICSharpCode text editor that produces no fold regions for
' any document.
Option Strict On
Option Explicit On

Imports ICSharpCode.TextEditor.Document

Public Class CSSFolding
    Implements ICSharpCode.TextEditor.Document.IFoldingStrategy

    Public Function GenerateFoldMarkers(ByVal e As ICSharpCode.TextEditor.Document.IDocument, ByVal t As String, ByVal u As Object) As System.Collections.Generic.List(Of ICSharpCode.TextEditor.Document.FoldMarker) Implements ICSharpCode.TextEditor.Document.IFoldingStrategy.GenerateFoldMarkers

        ' Returns Nothing rather than an empty list, whatever the three arguments hold.
        Return Nothing

    End Function

End Class
