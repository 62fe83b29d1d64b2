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

#Region " Report Table Column Calendars Class "

  ''' <summary>
  ''' The Report Table Column Calendars Collection for the Report Tables.
  ''' </summary>
  <Serializable()> _
  <XmlRoot("ReportTableColumnCalendars")> _
  <XmlType(TypeName:="ReportTableColumnCalendars")> _
  Public Class ReportTableColumnCalendars
    Inherits EngineCollectionBase(Of ReportTableColumnCalendar)

    ''' <summary>
    ''' Creates a new instance of the Report Table Column Calendars Collection Class.
    ''' </summary>
    Public Sub New()

      ' initialize the base class
      MyBase.New()

    End Sub

  End Class

#End Region

End Namespace
