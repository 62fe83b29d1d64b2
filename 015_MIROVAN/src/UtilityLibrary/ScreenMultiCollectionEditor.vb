' Extends ScreenCollectionEditor with an instance Types array and a Shared IncludedTypes array;
' its override of CreateNewItemTypes returns Nothing.
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Namespace UtilityLibrary

Public Class ScreenMultiCollectionEditor
    Inherits ScreenCollectionEditor

    Public Property Types() As Type()


    Public Shared Property IncludedTypes() As Type()

    Protected Overrides Function CreateNewItemTypes() As Type()
        Return Nothing
    End Function

End Class
End Namespace
