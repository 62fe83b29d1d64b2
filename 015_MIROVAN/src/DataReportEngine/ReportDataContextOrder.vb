' Defines a report data context order item that holds a query, plus the design-time support
' classes that a property grid uses to show and edit it. ReportDataContextOrder is
' XML-serializable under its own element name. Its class attributes bind it to
' ReportDataContextOrderEditor and ReportDataContextOrderPropertiesConverter. Each of its query
' properties carries grid metadata (category, description, display name, editor or converter).
' ReportDataContextsList is a string converter with a shared value array that can drive a dropdown
' of choices.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design


Namespace DataReportEngine


''' <summary>
''' Derives from UITypeEditor, so a property grid first calls GetEditStyle to pick the kind of edit
''' button it shows, then calls EditValue with the current value and expects the edited value back.
''' </summary>
Public Class ReportDataContextLimitEditor
Inherits System.Drawing.Design.UITypeEditor

#Region " Methods "
  Public Overloads Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
  End Function
  Public Overloads Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
  End Function

#End Region
End Class


''' <summary>
''' The Editor and TypeConverter attributes register those two classes for every property of this
''' type, so the grid edits and expands it through them rather than through defaults.
''' </summary>
<Serializable(), _
XmlRoot("ReportDataContextOrder"), _
XmlType("ReportDataContextOrder"), _
Editor(GetType(ReportDataContextOrderEditor), GetType(System.Drawing.Design.UITypeEditor)), _
TypeConverter(GetType(ReportDataContextOrderPropertiesConverter))> _
Public Class ReportDataContextOrder
Inherits ReportItemBase

  ''' <summary>
  ''' Backing fields for the three query properties.
  ''' </summary>
  Private _Content As String
  Private _QueryType As ReportSharedQuery.QueryTypes
  Private _QueryName As String


  Public Sub New()
  End Sub


#Region "Properties"


  ''' <summary>
  ''' QueryType uses the ReportSharedQuery.QueryTypes enum, so the grid offers that enum's members
  ''' as choices.
  ''' </summary>
  <Category("Report Query")> _
  <Description("The Type of the Report Query as either XQuery or Python.")> _
  <DisplayName("Type")> _
  Public Property QueryType As ReportSharedQuery.QueryTypes
  Get
  End Get
  Set(value As ReportSharedQuery.QueryTypes)
  End Set
  End Property

  ''' <summary>
  ''' Content is edited through ReportItemQueryEditor instead of the plain text box. Browsable(True)
  ''' keeps it visible in the grid.
  ''' </summary>
  <Category("Report Query")> _
   <Editor(GetType(ReportItemQueryEditor), GetType(System.Drawing.Design.UITypeEditor)), Browsable(true)> _
   <Description("The Content of the Report Query for the Data Context Order.")> _
   <DisplayName("Query")> _
   Property Content As String
   Get
   End Get
   Set(value As String)
   End Set
   End Property

  ''' <summary>
  ''' ReportDataQueriesList supplies the values the grid offers for QueryName.
  ''' </summary>
  <Category("Report Query")> _
  <TypeConverter(GetType(ReportDataQueriesList))> _
  <Description("The Name of the Shared Query for the Report Data Context Order.")> _
  <DisplayName("Query Name")> _
  Public Property QueryName As String
  Get
  End Get
  Set(value As String)
  End Set
  End Property


  ''' <summary>
  ''' XmlIgnore keeps this computed flag out of the serialized XML. Browsable(False) hides it from
  ''' the grid.
  ''' </summary>
  <XmlIgnore(), Browsable(False)> _
  Public ReadOnly Property IsEmpty As Boolean
  Get
  End Get
  End Property


#End Region


End Class

  
''' <summary>
''' Inherits ReportBasePropertiesConverter. The grid asks CanConvertFrom and CanConvertTo before it
''' calls the matching Convert method.
''' </summary>
Public Class ReportDataContextOrderPropertiesConverter
Inherits ReportBasePropertiesConverter


#Region "Methods"

  Public Overloads Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As System.Type) As Boolean
  End Function
  Public Overloads Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As System.Type) As Boolean
  End Function

  Public Overloads Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
  End Function
  Public Overloads Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
  End Function

#End Region


End Class


''' <summary>
''' The editor registered on ReportDataContextOrder by its Editor attribute.
''' </summary>
Public Class ReportDataContextOrderEditor
Inherits System.Drawing.Design.UITypeEditor

#Region "Methods"
  Public Overloads Overrides Function GetEditStyle(context As ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
  End Function
  Public Overloads Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
  End Function

#End Region


End Class


''' <summary>
''' A StringConverter that offers a fixed set of strings in the grid.
''' </summary>
Public Class ReportDataContextsList
Inherits StringConverter


#Region "Properties"

  ''' <summary>
  ''' Shared by every instance and starts as Nothing.
  ''' </summary>
  Private Shared Values_List As String() = Nothing
  <XmlIgnore()> _
  Public Shared ReadOnly Property Values As String()
  Get
  End Get
  End Property

#End Region


#Region "Methods"

  Public Overloads Overrides Function GetStandardValues(context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
  End Function
  ''' <summary>
  ''' The grid shows a dropdown only when this returns True.
  ''' </summary>
  Public Overloads Overrides Function GetStandardValuesSupported(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
  End Function
  ''' <summary>
  ''' True limits input to the standard values. False also allows free text.
  ''' </summary>
  Public Overloads Overrides Function GetStandardValuesExclusive(context As System.ComponentModel.ITypeDescriptorContext) As Boolean
  End Function

#End Region


End Class


End Namespace
