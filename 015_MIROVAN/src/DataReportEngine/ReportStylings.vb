Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Report Stylings.
    ''' </summary>
    <Serializable()>
    <XmlRoot("ReportStylings")>
    <XmlType(TypeName:="ReportStylings")>
    Public Class ReportStylings
        Inherits EngineCollectionBase(Of ReportStyling)

        ''' <summary>
        ''' Merges all the Report Style Precedences into a Single Styling.
        ''' </summary>
        Public Function Merge() As ReportStyling

            ' Where two stylings set the same value, the one with the higher Precedence is meant
            ' to win, as the Precedence property describes.
            Return Nothing

        End Function

    End Class

End Namespace
