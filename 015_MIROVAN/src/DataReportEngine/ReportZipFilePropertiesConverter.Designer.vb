Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportZipFilePropertiesConverter
	Inherits ReportBasePropertiesConverter

	Public Overrides Function CanConvertFrom(e As ITypeDescriptorContext, p As Type) As Boolean
		Return MyBase.CanConvertFrom(e, p)
	End Function
	Public Overrides Function CanConvertTo(e As ITypeDescriptorContext, p As Type) As Boolean
		Return True
	End Function
	Public Overrides Function ConvertTo(e As ITypeDescriptorContext, p As System.Globalization.CultureInfo, s As Object, x As Type) As Object
		Return Nothing
	End Function
End Class
End Namespace
