Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Globalization
Imports System.Xml
Imports System.Xml.Serialization

Imports MIROVAN.Data

Namespace DataReportEngine
    ''' <summary>
    ''' No constructor is declared, so XmlSerializer uses the implicit parameterless one. The
    ''' class-level Editor and TypeConverter apply wherever a property has this type, such as
    ''' ColumnSeparator, unless that property names its own.
    ''' </summary>
    <XmlRoot("ReportDataTablingSeparator"), XmlType(TypeName:="ReportDataTablingSeparator"), Serializable(), Editor(GetType(ReportDataTablingSeparatorEditor), GetType(System.Drawing.Design.UITypeEditor)), TypeConverter(GetType(ReportDataTablingSeparatorPropertiesConverter))> Public Class ReportDataTablingSeparator
        Inherits ReportItemRuleBase

#Region "  Class Member Declarations  "
        ''' <summary>
        ''' These are the backing fields for Separator and TextQualifier, and both start as Nothing.
        ''' </summary>
        Private __Separator As String
        Private __TextQualifier As String
#End Region

#Region "  Class Constructor and Destructor  "

#End Region

#Region "  Class Overriadable Methods  "

#End Region

#Region "  Class Properties  "

        ''' <summary>
        ''' Separator and Text Qualifier share the "Data Formatting" category, so the grid lists
        ''' them together.
        ''' </summary>
        <Category("Data Formatting"), DisplayName("Separator"), Description("The Separator for the Report Data Table Columns.")>
        Public Property Separator() As String
            Get
                Return Nothing
            End Get
            Set(ByVal e As String)
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer ignores DisplayName, so the grid shows "Text Qualifier" with a space while
        ''' the serialized element keeps the property name TextQualifier.
        ''' </summary>
        <DisplayName("Text Qualifier"), Description("The Text Qualifier for the Report Data Table Columns."), Category("Data Formatting")>
        Public Property TextQualifier() As String
            Get
                Return Nothing
            End Get
            Set(ByVal e As String)
            End Set
        End Property

#End Region

#Region "  Class Methods  "

        ''' <summary>
        ''' Because this overrides Object.ToString, it is what string concatenation, String.Format
        ''' and list displays get for this item, instead of the type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function

#End Region

    End Class

#Region "  Converters  "

    ''' <summary>
    ''' The TypeConverter attribute on ReportDataTablingSeparator points here, so the property grid
    ''' asks this class how to turn the item to and from other types, such as the text shown in the
    ''' ColumnSeparator row.
    ''' </summary>
    Public Class ReportDataTablingSeparatorPropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' This returns True for every sourceType, including String, so the grid treats the value
        ''' as text the user can type into.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' This also returns True for every destinationType, so the grid and designer code never
        ''' skip ConvertTo for this item.
        ''' </summary>
        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
            Return Nothing
        End Function

        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

#End Region

#Region "  Editors  "

    ''' <summary>
    ''' The class-level Editor attribute attaches this editor, so the grid calls GetEditStyle to
    ''' decide which edit control to show, and calls EditValue when the user opens it.
    ''' </summary>
    Public Class ReportDataTablingSeparatorEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' The object this returns is what the grid assigns back to the edited property, in place
        ''' of the value passed in.
        ''' </summary>
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

#End Region

End Namespace
