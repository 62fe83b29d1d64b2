Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.CodeDom.Compiler
Imports System.Web
Imports System.Web.UI
Imports Microsoft.VisualBasic
Imports MIROVAN.ContentConvertor.PrintDocument

Namespace DataReportEngine

    ''' <summary>
    ''' A Class that inherits from the ReportShapeBase Class, for defining Report Shape Attributes.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    XmlRoot("ReportShape"), _
    XmlType("ReportShape"), _
    Editor(GetType(ReportShapeImageEditor), GetType(UITypeEditor))> Public Class ReportShape
        Inherits ReportShapeBase

        ''' <summary>
        ''' The Name of the Report Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The Name of the Report Item cannot contain white spaces or special characters.</remarks>
         <Category("Report Item"), _
         Description("The Name of the Report Item."), _
         DisplayName("Name")> Public Property Name As String

        ''' <summary>
        ''' Enables or Disables the Report Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>If set to False, the Report Item will be disabled in the parsing and rendering of the Report.</remarks>
        <Category("Report Item"), _
        Description("Enables or Disables the Report Item."), _
        DisplayName("Enabled")> Public Property Enabled As Boolean = True

        ''' <summary>
        ''' Comments of the Report Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor)), _
        Category("Report Item"), _
        Description("Comments of the Report Item."), _
        DisplayName("Comments")> Public Property Comments As String

        ''' <summary>
        ''' The Name of the Shared Conditional Rule of the Report Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <TypeConverter(GetType(ReportDataRulesList)), _
        Description("The Name of the Shared Conditional Rule of the Report Item."), _
        DisplayName("Rule Name"), _
        Category("Report Condition")> Public Property RuleName As String

        ''' <summary>
        ''' The Conditional Rule of the Report Item as either XQuery or Python.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Editor(GetType(ReportItemRuleEditor), GetType(UITypeEditor)), _
        Description("The Conditional Rule of the Report Item as either XQuery or Python."), _
        DisplayName("Rule"), _
        Category("Report Condition")> Public Property Rule As String

        ''' <summary>
        ''' The Type of the Report Rule as either XQuery or Python.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The supported Rule Types include XQuery and Python.</remarks>
        <Description("The Type of the Report Rule as either XQuery or Python."), _
        DisplayName("Rule Type"), _
        Category("Report Condition")> Public Property RuleType As ReportCondition.RuleTypes

        ''' <summary>
        ''' The Report Properties Page Editor for the Report Item.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>The instance of the Report Properties Page Editor for the selected Report Item.</remarks>
        <Description("The Report Properties Page Editor for the Report Item."), _
        DisplayName("Editor"), _
        Editor(GetType(ReportBaseEditor), GetType(UITypeEditor)), _
        XmlIgnore(), _
        Category("Report Item")> Public Property Editor As ReportShape

        ''' <summary>
        ''' Generates a Boolean value from the Report Rule Value.
        ''' </summary>
        ''' <returns>Returns the Boolean value of the Report Rule.</returns>
        ''' <remarks></remarks>
        Public Function RuleToBoolean() As Boolean
            ' This uses VB string-to-Boolean conversion. "True" and "false" convert in any letter
            ' case. Numeric text converts as non-zero to True, so "2" gives True and "0" gives
            ' False. Any other text throws InvalidCastException.
            Return CBool(Rule)
        End Function

        ''' <summary>
        ''' Returns a String that represents the current Report Shape.
        ''' </summary>
        ''' <returns>The String value of the Report Item Name</returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            ' An empty or missing Name gives the type name that ReportShapeBase.ToString returns.
            ' The property grid then still has a label for the shape.
            If String.IsNullOrEmpty(Name) Then Return MyBase.ToString()

            ' For a shape named Logo1 this returns "Logo1", which is the text the designer lists
            ' for the item.
            Return Name
        End Function

    End Class

    ''' <summary>
    ''' Class for Managing the Type Converter of the Report Shape.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportShapePropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Determines if Conversion is possible from a Type.
        ''' </summary>
        ''' <param name="context">The Type Descriptor Context.</param>
        ''' <param name="sourceType">The Source Type being evaluated for Conversion.</param>
        ''' <returns>Returns a Boolean value of whether the Conversion introspection is available on this object.</returns>
        ''' <remarks></remarks>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            ' Only the base rules apply here. TypeConverter accepts an InstanceDescriptor as a
            ' source and never plain strings, so the shape cannot be typed in as text.
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        ''' <summary>
        ''' Determines if Conversion is possible to a Type.
        ''' </summary>
        ''' <param name="context">The Type Descriptor Context.</param>
        ''' <param name="destinationType">The Destination Type being evaluated for Conversion.</param>
        ''' <returns>Returns a Boolean value of whether the Conversion introspection is available on this object.</returns>
        ''' <remarks></remarks>
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            ' Conversion to String is allowed by the base. That is what lets the grid show a
            ' caption next to the expandable node.
            Return MyBase.CanConvertTo(context, destinationType)
        End Function

        ''' <summary>
        ''' Converts the Core Object to the defined Destination Type.
        ''' </summary>
        ''' <param name="context">The Type Descriptor Context.</param>
        ''' <param name="culture">The Culture Information.</param>
        ''' <param name="value">The Core Object.</param>
        ''' <param name="destinationType">The Destination Type for Conversion.</param>
        ''' <returns>Returns the Converted Value as an Object.</returns>
        ''' <remarks>Converts the specified object to another object.</remarks>
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            ' The base turns the shape into a string through its ToString, so the caption shown is
            ' the shape's Name.
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function

    End Class

End Namespace
