' A property-grid converter for report dates that shows the object as a single line of text while
' still letting it expand into its properties.
Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportDatePropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    'Overrides the ConvertTo method of TypeConverter.
    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        ' The string text comes from the value's own ToString, so value must not be Nothing. Other
        ' target types go to the base converter, although CanConvertTo answers True for every
        ' type.
        If destinationType Is GetType(System.String) Then
            Return (value.ToString())
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

    Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

End Class
End Namespace
