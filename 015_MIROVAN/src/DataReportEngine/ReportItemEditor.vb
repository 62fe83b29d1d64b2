Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine

    ''' <summary>
    ''' UITypeEditor for report items. Both overrides return Nothing rather than deferring to the
    ''' base editor.
    ''' </summary>
    Public Class ReportItemEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' The report the designer edits; the editors' drop-down lists read its tables.
        ''' </summary>
        Public Shared Property GlobalReport As Report

        ''' <summary>
        ''' The report item editor open in the designer.
        ''' </summary>
        Public Shared Property GlobalEditor As ReportItemEditor

        ''' <summary>
        ''' The control the editor shows for its item.
        ''' </summary>
        Public Property Control As ReportItemControl

        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object

            Return Nothing

        End Function

    End Class

End Namespace
