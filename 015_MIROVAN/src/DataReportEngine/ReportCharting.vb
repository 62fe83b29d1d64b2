Imports System.Xml.Serialization 
Imports System.ComponentModel
Imports MIROVAN.DataReportEngine


Namespace DataReportEngine
''' <summary>
''' The Base Class for the Report Charting.
''' </summary>
''' <note>
''' The Base Class for other Charting Report Item Components.
''' </note>
<Serializable()> _
<XmlRoot("ReportCharting")> _
<XmlType("ReportCharting")> _
Public Class ReportCharting
    Inherits ReportChartingBase

    ''' <summary>
    ''' Sets the Report for this ReportCharting object to the Specified Report.
    ''' </summary>
    ''' <param name="myReport">The Report to Set for this Report Charting Component.</param>
    Public Overrides Sub SetReport(ByVal myReport As Report)
        ' Only delegates to ReportChartingBase. Derived charts such as ReportChart reach this
        ' through MyBase, so anything added here runs for them too.
        MyBase.SetReport(myReport)
    End Sub

    ''' <summary>
    ''' Sets the parent base for this ReportCharting object to the Specified Base.
    ''' </summary>
    ''' <param name="myBase">The ReportBase to Set as the Parent for this Report Charting Component.</param>
    Public Overrides Sub SetParent(ByVal [myBase] As ReportBase)
        ' Only delegates to ReportChartingBase.SetParent; ReportChart and other derived items
        ' reach it through MyBase.
        MyBase.SetParent([myBase])
    End Sub


    ''' <summary>
    ''' This is the backing field for Editor. The property is XmlIgnore, so XML serialization
    ''' neither writes nor restores it, and an item read back from XML holds Nothing here until the
    ''' field is set again.
    ''' </summary>
    Dim myEditor As ReportCharting
    ''' <summary>
    ''' Gets or sets the Editor for this ReportCharting object.
    ''' </summary>
    <Category("Report Item")> _
    <Description("The Report Properties Page Editor for the Report Item.")> _
    <Editor(GetType(ReportChartingEditor), GetType(Drawing.Design.UITypeEditor))> _
    <DisplayName("Editor")> _
    <XmlIgnore()> _
    Public Property Editor As ReportCharting
        Get
            Return myEditor
        End Get
        Set(value As ReportCharting)
            myEditor = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Namespace property for this ReportCharting object.
    ''' </summary>
    <Category("Report Data")> _
    <Description("The Report Item Namespace.")> _
    <DisplayName("Namespace")> _
    <TypeConverter(GetType(ReportDataNamespacesList))> _
    Public Property [Namespace] As String

    ''' <summary>
    ''' Gets or sets the Data Context for this ReportCharting object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Data Context")> _
    <Description("The Data Context for the Report Chart.")> _
    Public Property DataContext As ReportDataContext

    ''' <summary>
    ''' Gets or sets the Context Source for this ReportCharting object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Context Source")> _
    <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> _
    Public Property ContextSource As ReportDataSourceContext.ContextSources

    ''' <summary>
    ''' Gets or sets the Context for this ReportCharting object.
    ''' </summary>
    <Category("Report Data")> _
    <DisplayName("Context Name")> _
    <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")> _
    <TypeConverter(GetType(ReportDataContextsList))> _
    Public Property ContextName As String

End Class

  ''' <summary>
  ''' The Class for the Report Charting Properties Converter.
  ''' </summary>
Public Class ReportChartingPropertiesConverter
  Inherits ReportBasePropertiesConverter
  Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
    ' These are pass-through overrides, so this converter behaves exactly like
    ' ReportBasePropertiesConverter.
    Return MyBase.CanConvertFrom(context, sourceType)
  End Function
  Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
    Return MyBase.CanConvertTo(context, destinationType)
  End Function
  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Return MyBase.ConvertFrom(context, culture, value)
  End Function
  Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
    Return MyBase.ConvertTo(context, culture, value, destinationType)
  End Function
End Class


 ''' <summary>
 ''' The Class for the Report Charting Editor
 ''' </summary>
Public Class ReportChartingEditor
  Inherits System.Drawing.Design.UITypeEditor
  Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    ' The base UITypeEditor gives no edit style, so the Editor property shows no button in the
    ' grid.
    Return MyBase.GetEditStyle(context)
  End Function
  Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
    ' The base UITypeEditor returns the value unchanged, so editing leaves Editor as it was.
    Return MyBase.EditValue(context, provider, value)
  End Function
End Class

End Namespace
