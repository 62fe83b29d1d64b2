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
    ''' Every source type is reported as convertible. The property grid uses the String answer to
    ''' decide whether the value cell can be typed into.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function ConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As CultureInfo, ByVal s As Object) As Object
        Return Nothing

    End Function 'ConvertFrom


    Public Overloads Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As CultureInfo, ByVal s As Object, _
        ByVal x As Type) As Object

        Return Nothing
    End Function 'ConvertTo

End Class
End Namespace
