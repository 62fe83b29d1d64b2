Imports System
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design

Namespace DataReportEngine
''' <summary>
''' The Report Background Image Element can be added to the Report Section to display a Background Image.
''' </summary>
<Serializable()> _
<Editor(GetType(ReportBackgroundImageEditor), GetType(UITypeEditor))> _
<XmlRoot("ReportBackgroundImage")> _
<XmlType(TypeName:="ReportBackgroundImage")> _
<System.ComponentModel.TypeConverter(GetType(ReportBackgroundImagePropertiesConverter))> _
Public Class ReportBackgroundImage
Inherits ReportBaseImage

    Private mBuildOption As ReportBaseOutput.BuildOptions
    ''' <summary>
    ''' GUID is XmlIgnore, so it is not written to XML. Because the class is Serializable, binary
    ''' serialization still keeps this field.
    ''' </summary>
    Private mGUID As String
    ''' <summary>
    ''' Backing fields for RuleName, Rule and RuleType. Those properties are declared Overloads, not
    ''' Overrides, so a call through a base-class reference does not reach them.
    ''' </summary>
    Private mRuleName As String
    Private mRule As String
    Private mRuleType As ReportCondition.RuleTypes


    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to build this type from its XmlRoot
    ''' element.
    ''' </summary>
    Public Sub New()
        SetDBNullValues(Me)
    End Sub


    ''' <summary>
    ''' Only the base constructor runs on this path. Unlike the parameterless constructor, it does
    ''' not call SetDBNullValues.
    ''' </summary>
    Public Sub New(ByVal sName As String)
        MyBase.New(sName)
    End Sub

    ''' <summary>
    ''' The GUID of the Report Item.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Overrides Property GUID As String
        Get
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.
    ''' </summary>
    <Category("Report Output")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Build Option")> _
    <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property BuildOption As ReportBaseOutput.BuildOptions
        Get
        End Get
        Set(ByVal value As ReportBaseOutput.BuildOptions)
        End Set
    End Property

    ''' <summary>
    ''' The Name of the Shared Conditional Rule of the Report Item.
    ''' </summary>
    <Category("Report Condition")> _
    <DisplayName("Rule Name")> _
    <Description("The Name of the Shared Conditional Rule of the Report Item.")> _
    <TypeConverter(GetType(ReportDataRulesList))> _
    Overloads Property RuleName As String
        Get
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' The Conditional Rule of the Report Item as either XQuery or Python.
    ''' </summary>
    <Editor(GetType(ReportItemRuleEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    <DisplayName("Rule")> _
    <Category("Report Condition")> _
    <Description("The Conditional Rule of the Report Item as either XQuery or Python.")> _
    Overloads Property Rule As String
        Get
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' The Type of the Report Rule as either XQuery or Python.
    ''' </summary>
    <DisplayName("Rule Type")> _
    <Description("The Type of the Report Rule as either XQuery or Python.")> _
    <Category("Report Condition")> _
    Overloads Property RuleType As ReportCondition.RuleTypes
        Get
        End Get
        Set(ByVal value As ReportCondition.RuleTypes)
        End Set
    End Property

    ''' <summary>
    ''' Evaluates the Conditional Rule of the Report Item and returns a Boolean for the Rule.
    ''' </summary>
    Public Overloads Function RuleToBoolean() As Boolean
        ' Always returns True, so Rule, RuleName and RuleType do not change the result here. Being
        ' Overloads, it is bound to the declared type, so a call through a base-class reference
        ' does not reach it.
        Return True
    End Function

End Class


''' <summary>
''' Property-grid converter for background images. It inherits the expandable-object display from
''' ReportBasePropertiesConverter.
''' </summary>
Public Class ReportBackgroundImagePropertiesConverter
Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Accepts every source type, so ConvertFrom can be handed a value of any type.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Accepts every destination type, so ConvertTo can be asked for any type, not only String.
    ''' </summary>
    Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
    End Function

    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
    End Function

End Class


''' <summary>
''' Represents an editor for Report Background Images.
''' </summary>
Public Class ReportBackgroundImageEditor
Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' The property grid only calls EditValue when this returns a style other than None.
    ''' </summary>
    Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    End Function

    ''' <summary>
    ''' The grid assigns the returned object to the property, so returning the incoming value leaves
    ''' the property unchanged.
    ''' </summary>
    Public Overloads Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
    End Function

End Class
End Namespace
