' Supplies a UITypeEditor for report HTML file properties whose two overrides ignore their
' arguments and return Nothing.
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design

Namespace DataReportEngine
    Public Class ReportHTMLFileEditor

        Inherits UITypeEditor

        ''' <summary>
        ''' For this enum return type, Nothing is the default value, UITypeEditorEditStyle.None, so
        ''' a property grid shows no drop-down or dialog button for properties using this editor.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns Nothing whatever the context and value, and never reads provider.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            Return Nothing
        End Function

    End Class
End Namespace
