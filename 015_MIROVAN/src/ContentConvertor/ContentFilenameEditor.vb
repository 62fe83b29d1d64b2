' Defines a UITypeEditor for a property grid in which both the edit style and the edited value
' come back as Nothing.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace ContentConvertor
Public Class ContentFilenameEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Nothing
    End Function

    ''' <summary>
    ''' RefreshProperties.All is the attribute that asks a property grid to re-read every property
    ''' after a change.
    ''' </summary>
    <RefreshProperties(RefreshProperties.All)>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                        ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Return Nothing
    End Function

End Class
End Namespace
