' A typed collection of ReportDataTableColumn items whose behaviour all comes from
' EngineCollectionBase.
Imports System.ComponentModel.Design
Imports System.Xml.XPath
Imports System.Xml.Serialization

Namespace DataReportEngine
    Public Class TableColumns : Inherits EngineCollectionBase(Of ReportDataTableColumn)

#Region " Methods "


#End Region

    End Class

End Namespace
