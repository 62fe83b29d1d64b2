Imports System.Xml.Serialization
Imports Microsoft.VisualBasic

Namespace DataReportEngine

    ''' <summary>
    ''' The Report Sections as either the Report or Title ToC Items of the Report.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    XmlType("ReportSections"), _
    XmlRoot("ReportSections")> Public Class ReportSections
        Inherits EngineCollectionBase(Of ReportSection)

    End Class

End Namespace
