Imports System.Xml.Serialization 
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
''' <summary>
''' The Class for the Report Calendarings.
''' </summary>
<Serializable()> _
<XmlType("ReportCalendarings")> _
<XmlRoot("ReportCalendarings")> _
Public Class ReportCalendarings
    Inherits EngineCollectionBase(Of ReportCalendaring)

End Class
End Namespace
