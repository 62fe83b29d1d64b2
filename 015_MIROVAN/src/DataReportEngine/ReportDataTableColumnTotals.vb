Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Defines a collection of report data table column totals.
    ''' </summary>
    <System.Serializable()> _
    <System.Xml.Serialization.XmlType("ReportDataTableColumnTotals")> _
    <XmlRoot("ReportDataTableColumnTotals")> _
    Public Class ReportDataTableColumnTotals
        Inherits EngineCollectionBase(Of ReportDataTableColumnTotal)

    End Class

End Namespace
