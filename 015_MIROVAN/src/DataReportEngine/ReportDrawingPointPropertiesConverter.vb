Imports System.ComponentModel

Namespace DataReportEngine
''' <summary>
''' Makes a report Point expand in the property grid, so X and Y can be edited separately.
''' </summary>
Public Class ReportDrawingPointPropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
        Return True
    End Function

    'Overrides the ConvertFrom method of TypeConverter.
    Public Overrides Function ConvertFrom(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object) As Object
        ' Parses the entered text into a report Point.
        Dim v As System.Drawing.Point = CType(New System.Drawing.PointConverter().ConvertFrom(e, p, s.ToString()), System.Drawing.Point)
        Return New ReportDrawing.Point(v.X, v.Y)
    End Function

    Public Overrides Function CanConvertTo(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Type) As Boolean
        Return True
    End Function

    'Overrides the ConvertTo method of TypeConverter.
    Public Overrides Function ConvertTo(e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As System.Type) As Object
        ' The collapsed row text is the object's own ToString.
        If x Is GetType(System.String) Then
            Return (s.ToString())
        End If
    End Function

End Class
End Namespace
