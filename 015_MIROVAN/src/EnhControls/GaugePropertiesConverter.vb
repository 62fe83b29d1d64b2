' Lets a property grid show GaugeRange and GaugeCaption values as expandable nodes of
' sub-properties, since both types name this converter in their TypeConverter attribute. It builds
' on ExpandableObjectConverter for that behaviour. The capability checks answer yes for the two
' gauge types, while the real conversions pass straight through to the base class.
Imports System.ComponentModel
Imports MIROVAN.EnhControls

Namespace EnhControls
''' <summary>
''' Converts for the Property Grid
''' </summary>
Public Class GaugePropertiesConverter
    Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Converts from class
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        ' Reports true when the source is either gauge type itself; every other source type is
        ' decided by ExpandableObjectConverter.
        If (sourceType Is GetType(GaugeRange)) Then
            Return True
        End If
        If (sourceType Is GetType(GaugeCaption)) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)

    End Function

    ''' <summary>
    ''' Converts to class
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        ' The same two gauge types are accepted as destinations; anything else falls back to the
        ' base check.
        If (destinationType Is GetType(GaugeRange)) Then
            Return True
        End If
        If (destinationType Is GetType(GaugeCaption)) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)

    End Function

    ''' <summary>
    ''' Does convert from
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' No gauge-specific parsing happens here; the base converter's behaviour applies to every
        ' value.
        Return MyBase.ConvertFrom(context, culture, value)

    End Function

    ''' <summary>
    ''' Does Convert to
    ''' </summary>
    Public Overrides Function ConvertTo(ByVal context As ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' Display text and all other destination types come entirely from the base converter.
        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

End Class
End Namespace
