' Supplies design-time property-grid support for PDF document settings: a converter based on
' ExpandableObjectConverter, so the settings can expand into sub-properties, and an editor class.
' The converter keeps the base rule for which source types it accepts. It reports that it can
' convert to every destination type, yet returns Nothing for any conversion. The editor returns
' Nothing for both its edit style and the edited value, whatever the input.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports TuesPechkin

Namespace DataReportEngine
    Public Class PDFDocumentSettingsPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, destinationType As System.Type) As Boolean

            Return True

        End Function

        Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object

            Return Nothing

        End Function

    End Class

    Public Class PDFDocumentSettingsEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            ' Nothing returned for this enum result type becomes the enum's zero value, not a null
            ' reference.
            Return Nothing

        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return Nothing

        End Function
    End Class

End Namespace
