' Subclasses FormSettings, overriding both identifier functions so each returns Nothing.
Imports MIROVAN.UtilityLibrary

Namespace Configuration
Public Class FormMetrics : Inherits FormSettings
    Protected Overrides Function CompanyId() As String
        ' Assigning the function name sets its return value.
        CompanyId = Nothing
    End Function
    Protected Overrides Function AppId() As String
        AppId = Nothing
    End Function
End Class
End Namespace
