Imports System.Xml.Serialization 
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
''' <summary>
''' The Class for the Report Calendars.
''' </summary>
<Serializable()> _
<XmlRoot("ReportCalendars")> _
<XmlType("ReportCalendars")> _
Public Class ReportCalendars
    Inherits EngineCollectionBase(Of ReportCalendar)

End Class
End Namespace
