' Lets the property grid turn typed text into a report Size and show one as text while it stays
' expandable.
Imports System.ComponentModel

Namespace DataReportEngine
Public Class ReportDrawingSizePropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Accepts any source type, because ConvertFrom works on the value's ToString text.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function

    'Overrides the ConvertFrom method of TypeConverter.
    Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ' Parses the entered text into a report Size.
        Dim v As System.Drawing.Size = CType(New System.Drawing.SizeConverter().ConvertFrom(context, culture, value.ToString()), System.Drawing.Size)
        ' Parsing goes through System.Drawing.SizeConverter with the given culture. Under a
        ' comma-separated culture, text like "640, 480" gives Width = 640 and Height = 480.
        Return New ReportDrawing.Size(v.Width, v.Height)
    End Function

    Public Overrides Function CanConvertTo(context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    'Overrides the ConvertTo method of TypeConverter.
    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        ' The string text is the value's own ToString.
        If destinationType Is GetType(System.String) Then
            Return (value.ToString())
        End If
    End Function

End Class
End Namespace
