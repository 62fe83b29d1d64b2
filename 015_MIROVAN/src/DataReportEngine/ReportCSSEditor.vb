Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataReportEngine

''' <summary>
''' Edits a report's CSS text in the editor that the program hands in through EventSink.OpenCSSEditor.
''' </summary>
Public Class ReportCSSEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Modal makes the property grid show an ellipsis button on the row, which calls EditValue when
    ''' clicked.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        ' The null-conditional call gives Nothing rather than throwing when no provider is passed
        ' in.
        Dim s As IWindowsFormsEditorService = TryCast(provider?.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        ' TryCast leaves p as Nothing when the value is not a String.
        Dim p As String = TryCast(value, String)
        ' r starts at None, so the original value comes back unless the handler leaves r at OK.
        Dim r As DialogResult = DialogResult.None
        EventSink.OnOpenCSSEditor(s, p, r)
        ' Only an OK result hands p back to the grid; any other result keeps the value as it was.
        If r = DialogResult.OK Then Return p
        Return value
    End Function

End Class

''' <summary>
''' Edits a report's data source in the editor that the program hands in through
''' EventSink.OpenDataSourceEditor.
''' </summary>
Public Class ReportDataSourceEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    ''' <summary>
    ''' Follows the same flow as the CSS editor's EditValue, but routes through
    ''' OnOpenDataSourceEditor.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Dim s As IWindowsFormsEditorService = TryCast(provider?.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        Dim p As String = TryCast(value, String)
        Dim r As DialogResult = DialogResult.None
        EventSink.OnOpenDataSourceEditor(s, p, r)
        If r = DialogResult.OK Then Return p
        Return value
    End Function

End Class

End Namespace
