' Supplies property-grid support for a Base64 report drawing. It pairs a type converter built on
' ReportBasePropertiesConverter with a UITypeEditor that asks the grid for a modal editing style.
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine

    ''' <summary>
    ''' Converter for Exposing a Base64 Report Drawing.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDrawingBase64PropertiesConverter
        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Accepts exactly the source types that the shared ReportBasePropertiesConverter accepts,
        ''' because it adds no rule of its own.
        ''' </summary>
        Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Editor for a Base64 Report Drawing.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportBase64DrawingEditor
        Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
            ' Modal makes the property grid show an ellipsis button beside the value, and whatever
            ' EditValue returns becomes the property's new value.
            Return UITypeEditorEditStyle.Modal
        End Function

        Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            Return value
        End Function

    End Class

End Namespace
