' Turns a PublishFile into one display string for the property grid and back, while the expandable
' base lets the grid show its sub-properties. ConvertTo joins Type and LastDate with the culture's
' list separator. ConvertFrom splits on that separator and builds a fresh PublishFile, so the file
' value is carried in neither direction.
Imports System
Imports System.ComponentModel
Imports System.Globalization

Namespace DataReportEngine
Public Class PublishFilePropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean

        ' The HTML page writer PublishFile derives from is the only source type refused. Every
        ' other type is reported as convertible.
        If sourceType Is GetType(DataHTMLBuilderWrite) Then

            Return False

        Else

            Return True

        End If

    End Function

    ''' <summary>
    ''' Reports True for every destination, though ConvertTo itself handles only PublishFile to
    ''' String and passes every other case to the base converter.
    ''' </summary>
    Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean

        Return True

    End Function

    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, Vals As Object) As Object

        If TypeOf Vals Is String AndAlso context IsNot Nothing AndAlso context.Instance IsNot Nothing AndAlso context.PropertyDescriptor IsNot Nothing Then

            Dim str As String = DirectCast(Vals, String)

            If True Then

                ' Example: with a list separator of ",", the text "HTML,<date text>" splits into
                ' two parts, "HTML" for Type and the date text for LastDate; any other part count
                ' throws.
                Dim def As [String]() = str.Split(New Char() {culture.TextInfo.ListSeparator(0)})

                If def.Length <> 2 Then

                    Throw New ArgumentException("Args are mismatched")

                End If

                Return New PublishFile() With { _
                    .Type = DirectCast(TypeDescriptor.GetConverter(GetType(PublishFile.PublishTypes)).ConvertFromString(def(0)), PublishFile.PublishTypes), _
                    .LastDate = DirectCast(TypeDescriptor.GetConverter(GetType(Date)).ConvertFromString(def(1)), Date) _
                    }

            End If

        End If

        ' Non-string input, or a missing context, instance or property descriptor, is left to the
        ' base converter.
        Return MyBase.ConvertFrom(context, culture, Vals)

    End Function

    Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As CultureInfo, value As Object, destType As Type) As Object

        If True Then

            If TypeOf value Is PublishFile AndAlso destType Is GetType(String) Then

                Dim x As PublishFile = DirectCast(value, PublishFile)

                Return x.Type.ToString(culture) & culture.TextInfo.ListSeparator(0) & x.LastDate.ToString(culture)

            End If

        End If

        Return MyBase.ConvertTo(context, culture, value, destType)

    End Function

End Class
End Namespace
