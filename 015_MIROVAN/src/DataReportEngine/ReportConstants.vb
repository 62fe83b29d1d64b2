' Serializable, XML-rooted collection of ReportConstant items on EngineCollectionBase; its Clear
' only calls the base Clear and adds no cleanup of its own.
Imports System
Imports System.Xml.Serialization

Namespace DataReportEngine

<Serializable(), _
     XmlRoot("ReportConstants"), _
     XmlType("ReportConstants")> _
Public Class ReportConstants
    Inherits EngineCollectionBase(Of ReportConstant)

#Region " Constructors "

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
