''' <summary>
''' Supplies shared plumbing for drawing objects: a base class that raises a Changed notification
''' and copies public properties by reflection, a generic list type with an emptiness check, and a
''' converter that shows such lists as a count. The TypeConverter attribute ties the converter to
''' the list class, so property grids call CanConvertTo and ConvertTo instead of showing the list's
''' own text.
''' </summary>
<Serializable()> _
Public Class Element

    Public Event Changed()

    Public Sub OnChanged()
        RaiseEvent Changed()
    End Sub

    Public Sub CopyProperties(ByVal dest As Object)
        CopyProperties(Me, dest)
    End Sub

    ''' <summary>
    ''' Properties are paired by name only, so source and destination may be different types. Each
    ''' readable source property is copied into the first writable destination property with the
    ''' same name. Destination properties with no readable same-named source are left as they were.
    ''' </summary>
    Public Shared Sub CopyProperties(ByVal src As Object, ByVal dest As Object)
        Dim srcProp() As System.Reflection.PropertyInfo = src.GetType.GetProperties()
        Dim destProp() As System.Reflection.PropertyInfo = dest.GetType.GetProperties()

        For Each p As System.Reflection.PropertyInfo In srcProp
            If p.CanRead Then
                For Each p1 As System.Reflection.PropertyInfo In destProp
                    If p1.Name = p.Name AndAlso p1.CanWrite Then
                        Dim value As Object = p.GetValue(src, Nothing)

                        p1.SetValue(dest, value, Nothing)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

End Class

<Serializable(), System.ComponentModel.TypeConverter(GetType(ElementArrayConverter))> _
Public Class Elements(Of T)
    Inherits List(Of T)

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return Me.Count = 0
        End Get
    End Property

End Class

Public Class ElementArrayConverter
    Inherits System.ComponentModel.TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return destinationType Is GetType(String)
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType Is Nothing Then
            Throw New ArgumentNullException("destinationType")
        End If

        If destinationType Is GetType(String) Then
            If Not value Is Nothing Then
                ' Count is read late-bound from the object, so a list holding three items displays
                ' as "Collection (3)".
                Return "Collection (" & CStr(value.Count) & ")"
            End If

            Return "Collection (0)"
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
