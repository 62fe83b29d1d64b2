' Supplies fixed company and application identifier strings to the FormSettings base class through
' its overridable CompanyId and AppId functions.
Imports MIROVAN.UtilityLibrary

Namespace DataEncryptTool.Configuration
Public Class FormMetrics : Inherits FormSettings
    Protected Overrides Function CompanyId() As String
        Return "Quavavan"

    End Function

    Protected Overrides Function AppId() As String
        Return "DataEncryptionTool"

    End Function

End Class
End Namespace
