Imports System.Drawing.Design
Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportZipFileEditor
	Inherits UITypeEditor

	Public Overrides Function GetEditStyle(e As ITypeDescriptorContext) As UITypeEditorEditStyle
		Return Nothing
	End Function

	Public Overrides Function EditValue(e As ITypeDescriptorContext, p As IServiceProvider, s As Object) As Object
		Return Nothing
	End Function
End Class
End Namespace
