Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Defines a collection of report data table columns.
    ''' </summary>
    <System.Serializable()> _
    <System.Xml.Serialization.XmlType("ReportDataTableColumns")> _
    <XmlRoot("ReportDataTableColumns")> _
    Public Class ReportDataTableColumns
        Inherits EngineCollectionBase(Of ReportDataTableColumn)

        ''' <summary>
        ''' Always returns True, whatever the collection holds or whether any totals exist.
        ''' </summary>
        Public Function HasTotals() As Boolean
            Return True
        End Function

    End Class

End Namespace
