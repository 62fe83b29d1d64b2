Imports System.ComponentModel
Imports System.ServiceModel.Syndication

<LicenseProvider(GetType(LicenseProviderGeneralPublicV3))>
Public Class PythonFunctions
    Private FReturn As List(Of String)

    Shared Sub New()
        LicenseManager.Validate(GetType(PythonFunctions))
    End Sub

    Public Sub New()

        Return
    End Sub

    ''' <summary>
    ''' Returns a new list on every call, so a caller may change it without affecting later calls.
    ''' </summary>
    Public Shared Function GetFunctions() As List(Of String)
        Return New List(Of String) From {"sqrt"}
    End Function

End Class
