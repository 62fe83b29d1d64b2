''' <summary>
''' Design-time property editor whose overrides ignore their arguments and return default values.
''' </summary>
Public Class DataMappingEditor
    Inherits Design.UITypeEditor

    Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As Design.UITypeEditorEditStyle
        ' Nothing converts to the enum's zero value.
        Return Nothing
    End Function

    Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        ' The incoming value is discarded; callers always receive Nothing.
        Return Nothing
    End Function

End Class
