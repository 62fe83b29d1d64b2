Option Strict On
Option Explicit On
Option Infer Off

Imports System.Xml.Serialization

Namespace DataReportEngine

''' <summary>
''' Collection of ReportQuery items, saved under the ReportQueries element name.
''' </summary>
<Serializable(), _
XmlType(TypeName:="ReportQueries"), _
XmlRoot("ReportQueries")> _
Public Class ReportQueries

    Inherits EngineCollectionBase(Of ReportQuery)

#Region "Constructor"
    
    ''' <summary>
    ''' Create a new Report Queries List.
    ''' </summary>
    ''' <remarks>New Report Queries List.</remarks>
    Public Sub New()

        ' Call MyBase New ...
        MyBase.New()

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Overloads rather than Overrides, so a call made through an EngineCollectionBase reference
    ''' runs the base Clear and skips this method.
    ''' </summary>
    Public Overloads Sub Clear()

        ' Call MyBase.Clear() ...
        MyBase.Clear()

    End Sub

#End Region

End Class
End Namespace
