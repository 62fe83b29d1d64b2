' Provides design-time support for bar code report items: a property converter built on the shared
' expandable-object report converter, and a UI type editor. ReportBarCode names this editor in its
' Editor attribute, so a property grid hands bar code values to it for editing.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.ComponentModel.Design

Namespace DataReportEngine

''' <summary>
''' Represents the custom Report Class PropertiesConverter.
''' </summary>
Public Class ReportBarCodePropertiesConverter
Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Returns True for every source type and context, so the converter never refuses a conversion
    ''' from the designer.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Accepts every destination type in the same way, whatever the context.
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
''' Represents the class interface for the Bar Code Report Editor.
''' </summary>
Public Class ReportBarCodeEditor
Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
    End Function

    Public Overloads Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
    End Function

End Class
End Namespace
