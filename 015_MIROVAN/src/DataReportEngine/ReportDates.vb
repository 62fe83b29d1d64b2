' A serializable collection of ReportDate items built on EngineCollectionBase.
Imports saxon.api

Namespace DataReportEngine
<Serializable()> _
  Public Class ReportDates
    Inherits EngineCollectionBase(Of ReportDate)
End Class
End Namespace
