' A BindingList of DataCommandField whose overridden OnListChanged passes each change to the base,
' so the ListChanged event still reaches DataCommandBuilder.
Namespace DataAssetEngine
Public Class DataCommandFieldCollection
    Inherits System.ComponentModel.BindingList(Of DataCommandField)

    Protected Overrides Sub OnListChanged(ByVal e As System.ComponentModel.ListChangedEventArgs)

        MyBase.OnListChanged(e)
    End Sub

    Private Function DoesThisCollectionAlreadyContain(ByVal testCMDField As DataCommandField) As String

        Return Nothing
    End Function
End Class
End Namespace
