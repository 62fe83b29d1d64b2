Imports System.ComponentModel

''' <summary>
''' Expandable converter for ViewPasswordWrite, so the grid shows its Length and Quality rows
''' beneath a collapsed summary.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> _
Public Class ViewPasswordWritePropertiesConverter : Inherits ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWritePropertiesConverter))
    End Sub

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
 ByVal sourceType As System.Type) As Boolean
        ' Answers True for any source type, although ConvertFrom below leaves the work to the
        ' base.
        Return True
    End Function

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
 ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
         ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' The base TypeConverter handles only an InstanceDescriptor and raises
        ' NotSupportedException for any other source, such as typed text.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
         ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' For a string target the base calls the value's ToString, so the grid shows the
        ' ViewPasswordWrite length and quality summary rather than the password.
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
