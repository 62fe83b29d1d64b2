' Gives chart data points a file-backed source that can be chosen in the property grid.
' ReportChartDataPointsFile keeps the base storage of ReportContentFile and overrides DataURI only
' to attach designer metadata: a file dialog filter for XQuery, Python, XML or any file, and a
' filename editor. XmlIgnore keeps the property out of XML serialization. The editor class defers
' both of its members to UITypeEditor.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization 
Imports System.ComponentModel
Imports MIROVAN.DataReportEngine


Namespace DataReportEngine
''' <summary>
''' The Class for the Report Chart DataPoints File.
''' </summary>
<Serializable()> _
<XmlRoot("ReportChartDataPointsFile")> _
<XmlType("ReportChartDataPointsFile")> _
<TypeConverter(GetType(ReportContentFilePropertiesConverter))> _
<Editor(GetType(ReportChartDataPointsFileEditor), GetType(Drawing.Design.UITypeEditor))> _
Public Class ReportChartDataPointsFile
  Inherits ReportContentFile

  ''' <summary>
  ''' Gets or sets the DataURI Property for the ReportChartDataPoints File
  ''' </summary>
  <Category("Report File")>
  <Description("The Location of the File as a Literal URI.")>
  <FileDialogFilter("XQ files (*.xq)|*.xq|PY files (*.py)|*.py|XML files (*.xml)|*.xml|All files (*.*)|*.*")>
  <DisplayName("URI File")> _
  <XmlIgnore()> _
  <DefaultValue(True)> _
  <Editor(GetType(ContentFilenameEditor), GetType(Drawing.Design.UITypeEditor))> _
  Public Overrides Property DataURI As DataURIBuilder
    Get
      ' The value is held by ReportContentFile; this override adds attributes only.
      Return MyBase.DataURI
    End Get
    Set(ByVal value As DataURIBuilder)
      ' Writes straight through to the base, so any handling there still applies.
      MyBase.DataURI = value
    End Set
  End Property

End Class

  ''' <summary>
  ''' The Class for the Report Chart DataPoints File Editor
  ''' </summary>
Public Class ReportChartDataPointsFileEditor
  Inherits System.Drawing.Design.UITypeEditor
  Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    ' Base UITypeEditor returns None, so no dropdown or dialog button is offered.
    Return MyBase.GetEditStyle(context)
  End Function
  Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
    ' Base UITypeEditor returns the value unchanged.
    Return MyBase.EditValue(context, provider, value)
  End Function
End Class

End Namespace
