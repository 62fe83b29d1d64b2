' Property-grid editor that asks for the modal style but does no editing: whatever value comes in,
' Nothing goes back.
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.ComponentModel

Namespace DataReportEngine
Public Class PublishFileEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle( _
       ByVal context As System.ComponentModel.ITypeDescriptorContext) _
       As System.Drawing.Design.UITypeEditorEditStyle

        ' Modal makes the property grid show an ellipsis button beside the property.
        Return UITypeEditorEditStyle.Modal

    End Function

    Public Overrides Function EditValue( _
       ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal provider As System.IServiceProvider, ByVal value As Object) _
       As Object

        Return Nothing

    End Function

End Class
End Namespace
