' Property-grid editor that opens modally. It fetches the host's editor service, hands it to
' EventSink.OnOpenShapesEditor, then returns the value it was given, whatever the dialog did.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class ShapesEditor
    Inherits UITypeEditor
    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function
    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' service is displaying appropriate Dialog Form
        Dim edSvc As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        Dim result As DialogResult
        ' When the host supplies no editor service, nothing opens and the value passes straight
        ' through.
        If Not edSvc Is Nothing Then
            EventSink.OnOpenShapesEditor(edSvc, result)
        End If
        Return value
    End Function
End Class
