Imports System.ComponentModel
Imports System.ComponentModel.Design

''' <summary>
''' Lets the property grid expand GaugeCaption and GaugeRange into their sub-properties.
''' </summary>
<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> Public Class GaugePropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(GaugePropertiesConverter))
    End Sub

    ''' <summary>
    ''' Reports only the types the base converter can handle; the work stays with the base converter.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal x As System.Type) As Boolean
        Return MyBase.CanConvertFrom(e, x)
    End Function

    Public Overrides Function CanConvertTo(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal x As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal x As System.Globalization.CultureInfo, ByVal y As Object) As Object
        Return MyBase.ConvertFrom(e, x, y)
    End Function

    Public Overrides Function ConvertTo(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal x As System.Globalization.CultureInfo, ByVal y As Object, ByVal ab As System.Type) As Object
        Return MyBase.ConvertTo(e, x, y, ab)
    End Function

End Class
