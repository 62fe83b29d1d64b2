' Type converter for GaugeRange and GaugeCaption in a property grid. It inherits expandable
' behavior so their sub-properties can be opened and edited one by one. It refuses to convert from
' strings, so the collapsed row cannot be typed into, and it shows the object's type name as the
' row's summary text.
Imports System.Drawing.Design
Imports System.ComponentModel
Public Class GaugePropertiesConverter
    Inherits ExpandableObjectConverter

    Public Sub New()
        'do nothing
    End Sub

    ''' <summary>
    ''' Reporting False for String means the summary text cannot be parsed back into a range or
    ''' caption.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        If sourceType Is GetType(String) Then
            Return False
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        ' Declares conversion to the two gauge types themselves; anything else goes to the base
        ' converter.
        If destinationType Is GetType(GaugeRange) OrElse destinationType Is GetType(GaugeCaption) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function


    ''' <summary>
    ''' Any string input yields Nothing; other inputs go to the base class.
    ''' </summary>
    Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            Try
                Return Nothing
            Catch ex As Exception
                Throw New ArgumentException("Can not convert '" & CStr(value) & "' to type " & value.GetType.ToString())
            End Try
        End If

        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' Only conversion to String is handled here, for example a GaugeRange shows as
        ' "GaugeRange"; other targets or value types use the base behavior.
        If destinationType Is GetType(System.String) Then
            If TypeOf value Is GaugeRange Then
                Dim cRange As GaugeRange = CType(value, GaugeRange)
                Return cRange.GetType.Name
            ElseIf TypeOf value Is GaugeCaption Then
                Dim cCaption As GaugeCaption = CType(value, GaugeCaption)
                Return cCaption.GetType.Name
            End If
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
