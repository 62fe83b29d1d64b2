' Provides design-time editors for chart properties. ChartImageSelector builds on the Windows
' Forms FileNameEditor, which picks a file through an open-file dialog, and it is the editor
' attached to Title.BackImage.
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataReportEngine
Public Class ReportChartingBaseEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function


End Class


Public Class ChartImageSelector
    Inherits FileNameEditor

    ''' <summary>
    ''' True makes the property grid reserve a small preview box beside the value and call
    ''' PaintValue to draw into it.
    ''' </summary>
    Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)

    End Sub
End Class
End Namespace
