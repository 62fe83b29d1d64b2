Namespace DataReportEngine

''' <summary>
''' The Footer of a Report PDF Section, the counterpart of ReportHeader.
''' </summary>
<Serializable()> Public Class ReportFooter
    Inherits ReportHeaderFooter

    Public Sub New()
    End Sub

End Class

End Namespace
