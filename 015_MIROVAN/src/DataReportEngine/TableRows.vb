' A typed collection of TableRow items built wholly on EngineCollectionBase.
Imports System.ComponentModel.Design
Imports System.Xml.XPath
Imports System.Xml.Serialization

Namespace DataReportEngine
    Public Class TableRows : Inherits EngineCollectionBase(Of TableRow)

    End Class

End Namespace
