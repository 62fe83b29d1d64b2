' A design-time UITypeEditor for the property grid: the grid asks GetEditStyle how to show the
' editor, then calls EditValue and takes its return as the edited value, which here is always
' Nothing.
Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.DataReportEngine
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Namespace DataReportEngine

    Public Class ReportBuildLogViewer

        Inherits UITypeEditor

        ''' <summary>
        ''' With no Return statement, this function yields the default value of
        ''' UITypeEditorEditStyle.
        ''' </summary>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

    End Class

End Namespace
