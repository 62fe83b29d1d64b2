' Stand-in for Microsoft.Reporting.WinForms.ReportViewer (the report viewer control of SQL Server
' Reporting Services), which no registry serves for net48 under Mono. A plain control that lets
' the code that holds one run; it renders no report.

Namespace Microsoft.Reporting.WinForms

    ''' <summary>
    ''' A plain panel in the report viewer's place.
    ''' </summary>
    Public Class ReportViewer
        Inherits System.Windows.Forms.UserControl

    End Class

End Namespace
