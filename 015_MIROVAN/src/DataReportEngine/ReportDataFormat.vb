' Report data format that can be marked as the default and tied to a namespace. Its formatting
' members come from ReportDataFormatBase.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine


<Serializable(), _
  XmlType("ReportDataFormat"), _
  XmlRoot("ReportDataFormat")> _
Public Class ReportDataFormat
Inherits ReportDataFormatBase

  Private _IsDefault As Boolean


#Region " Properties "
  
  <Category("Report Item"), _
    Description("Sets the Report Data Format as the Default."), _
    DisplayName("Default")> _
  Public Property IsDefault As Boolean
  Get
  End Get
  Set(value As Boolean)
  End Set
  End Property

  ''' <summary>
  ''' Brackets are required because Namespace is a VB keyword. ReportDataNamespacesList supplies the
  ''' grid's choices.
  ''' </summary>
  <Category("Report Data"), _
    Description("The Report Item Namespace."), _
    DisplayName("Namespace"), _
    TypeConverter(GetType(ReportDataNamespacesList))> _
  Property [Namespace] As String
  Get
  End Get
  Set(value As String)
  End Set
  End Property

#End Region


End Class


End Namespace
