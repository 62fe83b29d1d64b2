' A serializable collection of ReportDataFormat entries with a single-argument ToFormatted, plus
' ReportDataFormatsList, which offers format names in the grid.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine


<Serializable(), _
  XmlRoot("ReportDataFormats"), _
  XmlType("ReportDataFormats")> _
Public Class ReportDataFormats
Inherits EngineCollectionBase(Of ReportDataFormat)

#Region " Methods "

  ''' <summary>
  ''' Takes only the field value, unlike the base class overloads that need a format or an item
  ''' type.
  ''' </summary>
  Public Function ToFormatted(ByVal FieldValue As String) As String
  End Function

#End Region


End Class


Public Class ReportDataFormatsList
Inherits StringConverter


#Region "Properties"

  ''' <summary>
  ''' Shared across all instances and starts as Nothing.
  ''' </summary>
  Private Shared Values_List As String() = Nothing
  ''' <summary>
  ''' Unlike the context list, Values has a setter, so callers can replace the shared array
  ''' directly.
  ''' </summary>
  <XmlIgnore()> _
  Public Shared Property Values As String()
  Get
  End Get
  Set(value As String())
  End Set
  End Property

#End Region


#Region "Methods"

  Public Overloads Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
  End Function
  Public Overloads Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
  End Function
  Public Overloads Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
  End Function

  ''' <summary>
  ''' Shared, so it works on the list used by every converter instance.
  ''' </summary>
  Public Shared Sub LoadList()
  End Sub

#End Region


End Class


End Namespace
