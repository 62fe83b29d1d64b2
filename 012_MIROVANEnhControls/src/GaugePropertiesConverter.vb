' Lets a property grid show the gauge settings classes as expandable objects, passing each
' conversion through to ExpandableObjectConverter. The license is checked once, when the type
' loads.
Imports System.ComponentModel
Imports System.ComponentModel.Design

<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> Public Class GaugePropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    ''' <summary>
    ''' Type initialization fails if the license provider rejects the converter.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(GaugePropertiesConverter))
    End Sub

    ''' <summary>
    ''' Reports only the types the base converter can handle; the work stays with the base converter.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    ''' <summary>
    ''' Returns True for any destination type without asking the base converter. ConvertTo still
    ''' hands the request to the base converter, which decides what it can actually produce.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
