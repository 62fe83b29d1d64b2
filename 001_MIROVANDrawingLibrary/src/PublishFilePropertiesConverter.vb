' Expandable type converter for PublishFile used by property grids. A string converts into a new
' PublishFile whose File is the text before the first comma. A PublishFile converts to a string
' through its ToString. All other cases fall back to ExpandableObjectConverter.
Option Strict On

Public Class PublishFilePropertiesConverter
    Inherits System.ComponentModel.ExpandableObjectConverter

    Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        Else
            Return MyBase.CanConvertFrom(context, sourceType)
        End If
    End Function

    ''' <summary>
    ''' Returns True for a PublishFile destination. ConvertTo itself handles only string
    ''' destinations and passes every other type to the base converter.
    ''' </summary>
    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(PublishFile) Then
            Return True
        Else
            Return MyBase.CanConvertTo(context, destinationType)
        End If
    End Function

    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf (value) Is String Then
            Try
                Dim sValue As String = value.ToString()
                Dim file As New PublishFile()
                ' Example: "page.html,extra" splits into two parts and File becomes "page.html";
                ' text without a comma becomes File whole.
                Dim parts() As String = sValue.Split(","c)
                If Not IsNothing(parts) Then
                    If parts.Length > 0 Then
                        If Not IsNothing(parts(0)) Then
                            file.File = Convert.ToString(parts(0))
                        End If
                    End If
                End If
                Return file
            Catch ex As Exception
                ' Any failure inside the Try, including setting File, is rethrown as
                ' ArgumentException naming the value and its type.
                Throw New ArgumentException("Can not convert '" & CStr(value) & _
                        "' to type " & value.GetType().ToString())
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(System.String) AndAlso TypeOf value Is PublishFile Then
            Dim file As PublishFile = DirectCast(value, PublishFile)

            ' The resulting text is whatever PublishFile's ToString produces, inherited from its
            ' base class.
            Return file.ToString()
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

End Class
