' Supplies a property-grid editor that GetEditStyle marks as modal, and EditValue hands back the
' incoming value as it came in.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.licensingProvider))> _
Public Class UIFilenameEditor
    Inherits UITypeEditor

    Shared Sub New()
        LicenseManager.Validate(GetType(UIFilenameEditor))
    End Sub

    ' PARAMETERLESS CONSTRUCTOR
    Public Sub New()
    End Sub

    ' OVERLOADED METHODS
    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal makes the grid show an ellipsis button, and clicking it calls EditValue.
        Return UITypeEditorEditStyle.Modal
    End Function

    <RefreshProperties(RefreshProperties.All)>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        ' Returning the same object leaves the edited property unchanged.
        Return value
    End Function

End Class
