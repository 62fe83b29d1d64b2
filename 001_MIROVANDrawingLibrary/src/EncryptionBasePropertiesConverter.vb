Imports System
Imports System.ComponentModel

''' <summary>
''' Grid converter for EncryptionBase: the object shows as an expandable row whose collapsed text is
''' the decrypted password, and typed text is not accepted.
''' </summary>
Public Class EncryptionBasePropertiesConverter
    Inherits ExpandableObjectConverter
    Public Sub New()
    End Sub
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Returning False for String keeps the row from taking typed text; the password is changed
        ' through the expanded Password sub-property.
        If sourceType Is GetType(String) Then
            Return False
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(EncryptionBase) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' Reads Password, so the stored ciphertext is decrypted each time this text is requested.
        If destinationType Is GetType(String) AndAlso TypeOf value Is EncryptionBase Then
            Dim pEncryption As EncryptionBase = DirectCast(value, EncryptionBase)
            Return pEncryption.Password
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
