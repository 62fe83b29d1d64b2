' XML-serializable collection of ReportImaging items whose root element and type are both named
' ReportImagings.
Imports System.Xml.Serialization

Namespace DataReportEngine

<Serializable()>
<XmlRoot("ReportImagings")>
<XmlType("ReportImagings")>
Public Class ReportImagings
    Inherits EngineCollectionBase(Of MIROVAN.DataReportEngine.ReportImaging)

End Class

End Namespace
