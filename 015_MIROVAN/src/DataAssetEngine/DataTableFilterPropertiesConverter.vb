' Design-time support for property grids, made of two ExpandableObjectConverter subclasses for
' filter and distinct settings and three UITypeEditor subclasses for filter, distinct and XSLT
' values. Each converter reports that it can convert from and to any type, but its ConvertTo
' yields Nothing. Each editor returns Nothing from both of its overrides. None of the classes
' keeps state, so their methods can be called in any order.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataAssetEngine

    ''' <summary>
    ''' a class to house the Data Table Filter Properties Converter
    ''' </summary>
    Public Class DataTableFilterPropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Answers True for any source type, but ConvertFrom itself is not overridden, so the
        ''' inherited TypeConverter conversion handles the actual call.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Returns Nothing whatever the value, culture or destination type, String included.
        ''' </summary>
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' a class to house the Data Table Filter Editor
    ''' </summary>
    Public Class DataTableFilterEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' Nothing here converts to the zero value of the UITypeEditorEditStyle enumeration, as
        ''' with the other editors in this file.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Ignores the context, the service provider and the incoming value, and hands back
        ''' Nothing.
        ''' </summary>
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' a class to house the Data Table Distinct Properties Converter
    ''' </summary>
    Public Class DataTableDistinctPropertiesConverter
        Inherits ExpandableObjectConverter

        ''' <summary>
        ''' Follows the same rule as the filter converter: every source type is reported as
        ''' convertible, while the conversion itself is inherited.
        ''' </summary>
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Like the filter converter's ConvertTo, this returns Nothing for every input.
        ''' </summary>
        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' a class to house the Data Table Distinct Editor
    ''' </summary>
    Public Class DataTableDistinctEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing without asking the provider for any editing service.
        ''' </summary>
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' a class to house the Data Table XSLT Editor
    ''' </summary>
    Public Class DataXSLTEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' The XSLT editor follows the same pattern, with the zero edit style here and Nothing from
        ''' EditValue.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            Return Nothing
        End Function

    End Class

End Namespace
