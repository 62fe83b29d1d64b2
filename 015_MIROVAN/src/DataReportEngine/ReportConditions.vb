' Serializable, XML-rooted collection of ReportCondition items built on EngineCollectionBase; its
' Clear does nothing beyond the base class's Clear.
Imports System
Imports System.Xml.Serialization

Namespace DataReportEngine

<Serializable(), _
     XmlRoot("ReportConditions"), _
     XmlType("ReportConditions")> _
Public Class ReportConditions
    Inherits EngineCollectionBase(Of ReportCondition)

#Region " Contructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Procedures "

    Public Overloads Sub Clear()

        MyBase.Clear()

    End Sub

#End Region

End Class

End Namespace
