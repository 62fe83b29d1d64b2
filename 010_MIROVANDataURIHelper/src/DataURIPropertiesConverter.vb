' Lets a property grid show a DataURIBuilderBase property as an expandable set of sub-properties
' and accept a typed string for it. ConvertFrom passes the string to ParseURI on the builder the
' property already holds and returns that same instance. An edit therefore replaces the builder's
' contents, not the object.
Imports System.ComponentModel

<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class DataURIPropertiesConverter
    Inherits ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(DataURIPropertiesConverter))
    End Sub

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function 'CanConvertFrom

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(DataURIPropertiesConverter) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function 'CanConvertTo


    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            ' Needs a context with a PropertyDescriptor; a Nothing context throws before any
            ' parsing happens.
            DirectCast(context.PropertyDescriptor.GetValue(context.Instance), DataURIBuilderBase).ParseURI(Convert.ToString(value))
        End If
        Return context.PropertyDescriptor.GetValue(context.Instance)
    End Function 'ConvertFrom

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' The value argument is ignored; the property's current builder is what gets converted.
        Return MyBase.ConvertTo(context, culture, context.PropertyDescriptor.GetValue(context.Instance), destinationType)
    End Function 'ConvertTo


End Class 'DataURIPropertiesConverter
