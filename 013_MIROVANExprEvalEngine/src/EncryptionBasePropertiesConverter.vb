Imports System.ComponentModel

''' <summary>
''' Lets a PropertyGrid expand an EncryptionBase into its Password, View Password, Length and
''' Quality rows.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> _
Public Class EncryptionBasePropertiesConverter : Inherits ExpandableObjectConverter

    Shared Sub New()
        LicenseManager.Validate(GetType(EncryptionBasePropertiesConverter))
    End Sub

    ''' <summary>
    ''' The base TypeConverter accepts only an InstanceDescriptor as a source, so the grid cannot
    ''' parse typed text into an EncryptionBase.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(context As ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' For a string target the base returns the value's ToString, which EncryptionBase leaves as
    ''' the default type name.
    ''' </summary>
    Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
