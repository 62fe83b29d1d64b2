' Typed collection of ReportBaseField items; all of its behaviour comes from
' EngineCollectionBase(Of ReportBaseField).
Imports System.Xml.Serialization
Imports System.Drawing.Design
Imports MIROVAN.Common
Namespace DataReportEngine
   <Serializable()> <XmlRoot("ReportBaseFields"), XmlType("ReportBaseFields")> Public Class ReportBaseFields
      Inherits EngineCollectionBase(Of ReportBaseField)
   End Class
End Namespace
