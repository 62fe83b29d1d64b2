' Design-time type editor that ReportQRCode names in its Editor attribute, and it tells the
' property grid to open it as a modal dialog.
Imports System.ComponentModel.Design
Imports System.Design
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataReportEngine

Public Class ReportQRCodeEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(context As _
        ITypeDescriptorContext) As _
        UITypeEditorEditStyle

        Return UITypeEditorEditStyle.Modal

    End Function

    ''' <summary>
    ''' Gives back Nothing for any input, and uses none of the context, provider or value arguments.
    ''' </summary>
    Public Overrides Function EditValue(context As _
        ITypeDescriptorContext, _
        provider As IServiceProvider, _
        value As Object) As Object

        Return Nothing

    End Function

End Class
End Namespace
