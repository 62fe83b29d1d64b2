' Supplies the design-time editor named by the Editor attribute on DataMappingColumn.Query, and
' both of its overrides ignore their arguments and return Nothing.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D

Namespace DataAssetEngine

    Public Class DataQueryEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' UITypeEditorEditStyle is a value type, so the Nothing returned here becomes the enum's
        ''' zero value.
        ''' </summary>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class

End Namespace
