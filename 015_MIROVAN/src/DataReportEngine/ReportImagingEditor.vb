' Design-time type editor that overrides both hooks to return Nothing, whatever context, provider
' or value it is given.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Web.UI.Design

Namespace DataReportEngine

Public Class ReportImagingEditor

    Inherits Drawing.Design.UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        Return Nothing

    End Function

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        ' The value passed in is ignored, so callers always get Nothing back.
        Return Nothing

    End Function

End Class

End Namespace
