Imports System.Drawing.Design
Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportZipFileEditor
	Inherits UITypeEditor

	Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
		Return Nothing
	End Function

	Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
		Return Nothing
	End Function
End Class
End Namespace
