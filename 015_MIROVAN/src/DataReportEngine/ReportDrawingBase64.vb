Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine

    ''' <summary>
    ''' Converter for Exposing a Base64 Report Drawing.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDrawingBase64PropertiesConverter
        Inherits ReportBasePropertiesConverter

        Public Overloads Overrides Function CanConvertFrom(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
            Return MyBase.CanConvertFrom(e, p)
        End Function

        Public Overloads Overrides Function CanConvertTo(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, p As System.Globalization.CultureInfo, s As Object, x As System.Type) As Object
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Editor for a Base64 Report Drawing.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportBase64DrawingEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' Modal makes the property grid show an ellipsis button, which calls EditValue when
        ''' clicked.
        ''' </summary>
        Public Overloads Overrides Function GetEditStyle(ByVal e As ITypeDescriptorContext) As UITypeEditorEditStyle
            Return UITypeEditorEditStyle.Modal
        End Function

        ''' <summary>
        ''' Returning the same object it was given leaves the property value unchanged.
        ''' </summary>
        Public Overloads Overrides Function EditValue(ByVal e As ITypeDescriptorContext, ByVal p As System.IServiceProvider, ByVal s As Object) As Object
            Return s
        End Function

    End Class

End Namespace
