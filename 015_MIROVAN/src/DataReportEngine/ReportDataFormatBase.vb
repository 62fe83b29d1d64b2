' Base formatting item that adds a Constant and a set of ToFormatted overloads, which turn a raw
' field value into output text. It also holds a shared helper that builds HTML hyperlink markup.
' ReportDataFormatBaseEditor is a separate UITypeEditor for editing in the grid.
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine


<Serializable(), _
  XmlRoot("ReportDataFormatBase"), _
  XmlType("ReportDataFormatBase")> _
Public Class ReportDataFormatBase
Inherits ReportBaseDataFormat

  Private _Constant As String


#Region " Properties "

  ''' <summary>
  ''' Overridable, so derived formats can change how the constant is stored. ReportDataConstantsList
  ''' supplies its grid choices.
  ''' </summary>
  <Category("Data Formatting"), _
  Description("The Report Field Constant."), _
  DisplayName("Constant"), _
  TypeConverter(GetType(ReportDataConstantsList))> _
  Overridable Property Constant As String
  Get
  End Get
  Set(value As String)
  End Set
  End Property

#End Region


#Region " Methods "
  
  ''' <summary>
  ''' ReturnPosition is passed ByRef, so the method can write a position back into the caller's
  ''' variable. If it is omitted, it starts as OutputPositions.Left.
  ''' </summary>
  Public Function GetConstantOutput(Optional ByRef ReturnPosition As OutputPositions = OutputPositions.Left) As String
  End Function

  ''' <summary>
  ''' The three overloads differ only in their second argument: an item type name, a
  ''' ReportDataFormats collection, or a single ReportDataFormat. All are Overridable.
  ''' ReturnAsString is False unless the caller passes it.
  ''' </summary>
  Public Overridable Overloads Function ToFormatted(ByVal FieldValue As String, _
                                          ByVal ItemType As String, _
                                          Optional ByVal ReturnAsString As Boolean = False) As String
  End Function 
  Public Overridable Overloads Function ToFormatted(ByVal FieldValue As String, _
                                          ByVal ReportDataFormats As ReportDataFormats, _
                                          Optional ByVal ReturnAsString As Boolean = False) As String
  End Function
  Public Overridable Overloads Function ToFormatted(ByVal FieldValue As String, _
                                          ByVal ReportDataFormat As ReportDataFormat, _
                                          Optional ByVal ReturnAsString As Boolean = False) As String
  End Function
  
  Public Overloads Function RuleToBoolean() As Boolean
  End Function

  ''' <summary>
  ''' Return the Text formatted as HTML inside the Hyperlink target
  ''' </summary>
  Public Shared Function GetHyperLinkTag(ByVal Text As String, _
                                         Optional ByVal Target As HTML.LinkTargets = HTML.LinkTargets._none, _
                                         Optional ByVal CssClass As String = "") As String
  End Function

#End Region


End Class


''' <summary>
''' Follows the UITypeEditor pattern: GetEditStyle first, then EditValue.
''' </summary>
Public Class ReportDataFormatBaseEditor
Inherits System.Drawing.Design.UITypeEditor


#Region " Methods "

  Public Overloads Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
  End Function
  Public Overloads Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
  End Function

#End Region


End Class


End Namespace
