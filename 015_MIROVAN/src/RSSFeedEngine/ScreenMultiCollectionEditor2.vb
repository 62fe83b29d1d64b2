' Derives a multi-collection editor that passes its item type to the base editor and keeps a
' shared list of included types.
Imports MIROVAN.EnhControls
Imports MIROVAN.UtilityLibrary
Imports System.Windows.Forms
Imports System.ComponentModel.Design

Namespace RSSFeedEngine
    Public Class ScreenMultiCollectionEditor2
        Inherits ScreenMultiCollectionEditor

        Sub New(ByVal itemType As Type)
            MyBase.New(itemType)
        End Sub

        ''' <summary>
        ''' Shared, so one assignment applies to every instance of this editor.
        ''' </summary>
        Public Shared Property IncludedTypes() As System.Type()
        Protected Overrides Function CreateNewItemTypes() As System.Type()
            Return Nothing
        End Function
    End Class
End Namespace
