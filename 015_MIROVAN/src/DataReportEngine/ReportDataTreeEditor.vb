' A design-time hook for the property grid that does no editing: it gives Nothing as the edit
' style and returns Nothing from EditValue, whatever context, service provider or incoming value
' is passed in.
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Media
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports System.Drawing.Imaging

Namespace DataReportEngine
Public Class ReportDataTreeEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Nothing
    End Function


    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Return Nothing
    End Function


End Class
End Namespace
