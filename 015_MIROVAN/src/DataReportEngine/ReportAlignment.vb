Imports System.ComponentModel

Namespace DataReportEngine

''' <summary>
''' The Report Alignment: the base of ReportStyle, which adds a CSS class to it. It holds what the
''' styled items below it share: whether the item is hidden and the builds it is included in.
''' </summary>
<Serializable()> Public Class ReportAlignment
Inherits ReportBase

    ''' <summary>
    ''' The builds (HTML and / or PDF) the item is included in; ReportParagraphing shows it as
    ''' its Build Option.
    ''' </summary>
    Protected _BuildOption As ReportBaseOutput.BuildOptions

    Sub New()
    End Sub

    <Category("Report Item"), DisplayName("Hidden"), Description("Builds for Contextual Data but Hides the Report Item Output.")>
    Public Overridable Property Hidden As Boolean

End Class

End Namespace
