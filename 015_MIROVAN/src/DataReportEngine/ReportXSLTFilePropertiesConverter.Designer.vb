Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportXSLTFilePropertiesConverter
	Inherits ReportBasePropertiesConverter

	Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
		Return True
	End Function
	Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
		Return True
	End Function
	Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object) As Object
		Return Nothing
	End Function
	Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As Type) As Object
		Return Nothing
	End Function
End Class
End Namespace
