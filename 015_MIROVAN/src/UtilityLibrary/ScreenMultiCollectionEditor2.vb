' Hides the base class's Shared IncludedTypes with a separate Shared array and overrides
' CreateNewItemTypes to return Nothing.
Namespace UtilityLibrary


Public Class ScreenMultiCollectionEditor2
    Inherits ScreenMultiCollectionEditor

    Public Shared Shadows Property IncludedTypes() As System.Type()

    Protected Overrides Function CreateNewItemTypes() As Type()
        Return Nothing
    End Function

End Class
End Namespace
