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

        ''' <summary>
        ''' Whether any column is an aggregate or calculated column.
        ''' </summary>
        Public Function HasComplexColumns() As Boolean
            Return Me.Exists(Function(column) column IsNot Nothing AndAlso (column.IsAggregate OrElse column.IsCalculated))
        End Function

        ''' <summary>
        ''' The names of the columns, in order.
        ''' </summary>
        Public Function Names() As String()
            Return Me.Select(Function(column) If(column Is Nothing, Nothing, column.Name)).ToArray()
        End Function

    End Class

End Namespace
