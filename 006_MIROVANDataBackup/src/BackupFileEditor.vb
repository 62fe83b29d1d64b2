' Supplies a design-time UITypeEditor for the property grid; neither override reads its context,
' provider or value arguments.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports MIROVAN.DataURIHelper

Public Class BackupFileEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Nothing
    End Function

    ''' <summary>
    ''' Hands Nothing back to the caller in place of the edited value, whatever value comes in.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Return Nothing
    End Function

End Class
