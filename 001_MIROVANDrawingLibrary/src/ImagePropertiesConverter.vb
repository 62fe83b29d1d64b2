' Property-grid converter for the ImageBox Image property: it keeps the expandable view and lets
' the grid accept typed text. Any string converts to Nothing, and other source types go to the
' base converter.
Imports System.ComponentModel
Imports System.Globalization
Public Class ImagePropertiesConverter
    Inherits ExpandableObjectConverter

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As _
       ITypeDescriptorContext, ByVal destinationType As _
       Type) As Boolean

        ' Image and Bitmap are reported as targets, while the conversion itself is left to the
        ' inherited ConvertTo.
        If destinationType Is GetType(Image) OrElse destinationType Is GetType(Bitmap) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)

    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object


        If TypeOf value Is String Then
            Try
                Return Nothing
            Catch
                Throw New ArgumentException("Can not convert '" + CStr(value) + _
                    "' to type " + value.GetType().ToString())
            End Try
        End If

        Return MyBase.ConvertFrom(context, culture, value)

    End Function

End Class
