' Design-time property editor with a license check in its shared constructor. Returning Modal
' makes the property grid show an ellipsis button; clicking it calls EditValue, and whatever that
' returns becomes the property's new value.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design


Imports MIROVAN.DataEnginePro.Core


<LicenseProvider(GetType(MIROVAN.DataEnginePro.Core.DataEngineLicenseProvider))>
Public Class DataFormattingEditor
    Inherits UITypeEditor

    Shared Sub New()
        LicenseManager.Validate(GetType(DataFormattingEditor))
    End Sub

    Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

    End Function

End Class
