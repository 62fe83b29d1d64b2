' Modal UI type editor for PublishFile values. EditValue gets the editor service from the provider
' and uses a new PublishFile when the current value is Nothing. It passes both to
' EventSink.OnOpenPublishFileEditor, which fills in pub and a dialog result. The value is replaced
' only on OK; otherwise, or without an editor service, the original value is returned.
Option Strict On

Public Class PublishFileEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim edSvc As Windows.Forms.Design.IWindowsFormsEditorService = TryCast(provider.GetService(GetType(Windows.Forms.Design.IWindowsFormsEditorService)), _
         Windows.Forms.Design.IWindowsFormsEditorService)
        If Not edSvc Is Nothing Then
            Dim pub As PublishFile = Nothing
            If value IsNot Nothing Then
                ' DirectCast throws InvalidCastException when the value is not a PublishFile.
                pub = DirectCast(value, PublishFile)
            Else
                pub = New PublishFile()
            End If

            Dim result As Windows.Forms.DialogResult
            EventSink.OnOpenPublishFileEditor(edSvc, pub, result) 'sets pub and result
            If result = Windows.Forms.DialogResult.OK Then
                value = pub
            End If
        End If
        Return value
    End Function
End Class
