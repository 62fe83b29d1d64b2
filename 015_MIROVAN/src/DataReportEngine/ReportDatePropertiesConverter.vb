Imports System.ComponentModel

Namespace DataReportEngine
''' <summary>
''' Shows a report date as an expandable node in the property grid, so its members can be edited one
''' by one.
''' </summary>
Public Class ReportDatePropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
        Return MyBase.CanConvertFrom(e, p)
    End Function

    'Overrides the ConvertTo method of TypeConverter.
    Public Overrides Function ConvertTo(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As System.Type) As Object
        ' The collapsed row text is the object's own ToString.
        If x Is GetType(System.String) Then
            Return (s.ToString())
        End If
        Return MyBase.ConvertTo(e, p, s, x)
    End Function

    Public Overrides Function CanConvertTo(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
        Return True
    End Function

End Class
End Namespace
