' Supplies the fixed company and application identifiers that the inherited
' UtilityLibrary.FormSettings base class asks for.
Imports System.Windows.Forms

Namespace DataReportDesigner.Configuration
Public Class FormMetrics
    Inherits UtilityLibrary.FormSettings

    Protected Overrides Function CompanyId() As String

        Return "MIROVAN"

    End Function

    Protected Overrides Function AppId() As String
        Return "DataReportDesigner"
    End Function
End Class
End Namespace
