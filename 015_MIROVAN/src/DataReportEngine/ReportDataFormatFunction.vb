' A named formatting function applied at a location, together with a serializable collection of
' these entries. Both are marked Serializable and carry explicit XML root and type names.
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine


<Serializable(), _
  XmlRoot("ReportDataFormatFunction"), _
  XmlType("ReportDataFormatFunction")> _
Public Class ReportDataFormatFunction
Inherits ReportBaseItem

  Private _Function As String
  Private _Location As ReportBaseDataFormat.FunctionLocations


#Region " Properties "

  ''' <summary>
  ''' The value is stored as a String but edited through StringEnumUIEditor with
  ''' FieldFunctionsList.Functions as its enum. RefreshProperties.All makes the grid re-read every
  ''' property after a change.
  ''' </summary>
  <Category("Data Formatting"), _
  DisplayName("Function"), _
  Description("The Report Data Field Formatting Functions."), _
  Editor(GetType(StringEnumUIEditor), _
  GetType(System.Drawing.Design.UITypeEditor)), _
  EnumType(GetType(FieldFunctionsList.Functions)), _
  Height(300), _
  RefreshProperties(ComponentModel.RefreshProperties.All)> _
  Public Property [Function] As String
  Get
  End Get
  Set(value As String)
  End Set
  End Property

  ''' <summary>
  ''' Edited through FlagEnumUIEditor, so it can hold combined FunctionLocations flags. The grid
  ''' refreshes all properties on change.
  ''' </summary>
  <Category("Data Formatting"), _
  DisplayName("Location"), _
  Description("The Location of the Field Function."), _
  Editor(GetType(FlagEnumUIEditor), _
  GetType(System.Drawing.Design.UITypeEditor)), _
  RefreshProperties(ComponentModel.RefreshProperties.All)> _
  Public Property Location As ReportBaseDataFormat.FunctionLocations
  Get
  End Get
  Set(value As ReportBaseDataFormat.FunctionLocations)
  End Set
  End Property

#End Region


End Class


''' <summary>
''' A typed collection with no members of its own. All behaviour comes from EngineCollectionBase.
''' </summary>
<Serializable(), _
  XmlRoot("ReportDataFormatFunctions"), _
  XmlType("ReportDataFormatFunctions")> _
Public Class ReportDataFormatFunctions
Inherits EngineCollectionBase(Of ReportDataFormatFunction)
End Class


End Namespace
