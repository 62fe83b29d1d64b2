Imports System.ComponentModel.Design
Imports System.Globalization
Imports System.ComponentModel
Imports System.Drawing.Design

Namespace DataReportEngine

''' <summary>
''' Reports that it can convert from and to any type, yet ConvertFrom and ConvertTo both return
''' Nothing for every input.
''' </summary>
Public Class ReportQRCodePropertiesConverter

    Inherits ReportBasePropertiesConverter

    Public Sub New()

        ' MyBase New ... 
        MyBase.New()

    End Sub

    Public Overrides Function CanConvertFrom(context As _
         ITypeDescriptorContext, sourceType As Type) As Boolean

        Return True

    End Function 'CanConvertFrom

    ' Overrides the CanConvertTo method of TypeConverter.
    Public Overrides Function CanConvertTo(context As _
           ITypeDescriptorContext, destinationType As Type) As Boolean

        Return True

    End Function 'CanConvertTo

    ' Overrides the ConvertFrom method of TypeConverter.
    Public Overrides Function ConvertFrom(context As _
         ITypeDescriptorContext, culture As  _
         CultureInfo, value As Object) As Object

        ' A value typed in the grid, string or otherwise, converts to Nothing.
        Return Nothing

    End Function 'ConvertFrom

    ' Overrides the ConvertTo method of TypeConverter.
    Public Overrides Function ConvertTo(context As _
         ITypeDescriptorContext, culture As  _
         CultureInfo, value As Object, destinationType As _
         Type) As Object

        Return Nothing
    End Function 'ConvertTo

End Class
End Namespace
