#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.Xml.Serialization

Imports MIROVAN.Common

#End Region

Namespace DataReportEngine

#Region " Report Table Column Charts Class "

  ''' <summary>
  ''' The Report Table Column Charts Collection for the Report Tables.
  ''' </summary>
  <Serializable()> _
  <XmlType(TypeName:="ReportTableColumnCharts")> _
  <XmlRoot("ReportTableColumnCharts")> _
  Public Class ReportTableColumnCharts
    Inherits EngineCollectionBase(Of ReportTableColumnChart)

    ''' <summary>
    ''' Creates a new instance of the Report Table Column Charts Collection Class.
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

  End Class

#End Region

End Namespace
