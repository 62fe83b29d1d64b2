' Modal property-grid editor for Style values. It passes the editor service and a style to
' EventSink.OnOpenStyleEditor, reads result back afterwards, and returns that style only on OK,
' otherwise the value it received.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class StyleEditor
    Inherits UITypeEditor
    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function
    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' service is displaying appropriate Dialog Form
        Dim edSvc As IWindowsFormsEditorService = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        Dim result As DialogResult
        If Not edSvc Is Nothing Then
            Dim tb As Style = Nothing
            ' An existing value is cast, not copied, so the dialog receives the very object the
            ' property holds.
            If Not value Is Nothing Then
                tb = CType(value, Style)
            Else
                ' A null value starts from a fresh default Style, which is kept only if the dialog
                ' ends with OK.
                tb = New Style()
            End If
            EventSink.OnOpenStyleEditor(edSvc, tb, result, False)
            If result = DialogResult.OK Then
                value = tb
            End If


        End If
        Return value
    End Function
End Class
