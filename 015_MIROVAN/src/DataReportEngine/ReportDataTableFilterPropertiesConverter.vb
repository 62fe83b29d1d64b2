' Type converter named in the TypeConverter attribute of ReportDataTableFilter and built on
' ReportBasePropertiesConverter. Both CanConvert checks answer True for any type and context.
' ConvertFrom and ConvertTo ignore their arguments and return Nothing.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Windows.Forms.Design

Namespace DataReportEngine
''' <summary>
''' Summary description for ReportDataTabeFilterPropertiesConverter. 
''' </summary>
Public Class ReportDataTableFilterPropertiesConverter
    Inherits ReportBasePropertiesConverter


    Public Sub New()

    End Sub

    ''' <summary>
    ''' True is returned without calling the base converter, so this check never refuses a source
    ''' type.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Return Nothing

    End Function 'ConvertFrom


    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, _
        ByVal destinationType As Type) As Object

        Return Nothing
    End Function 'ConvertTo

End Class
End Namespace
