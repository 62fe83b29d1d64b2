' A BindingList of query fields whose ListChanged event the owning DataCommandBuilder uses to mark
' its command as out of date. A license is checked once, before first use.
Imports System.ComponentModel
Imports MIROVAN.DataEnginePro.Core


<LicenseProvider(GetType(MIROVAN.DataEnginePro.Core.DataEngineLicenseProvider))>
Public Class DataCommandFieldCollection
    Inherits BindingList(Of DataCommandField)

    Shared Sub New()
        LicenseManager.Validate(GetType(DataCommandFieldCollection))
    End Sub

    Public Sub New()
        MyBase.New()

    End Sub

    Protected Overrides Sub OnListChanged(ByVal e As ListChangedEventArgs)
        MyBase.OnListChanged(e)

    End Sub

    Private Function GetFullName(field As DataCommandField) As String


    End Function
End Class
