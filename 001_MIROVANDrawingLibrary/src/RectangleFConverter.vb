Imports System.ComponentModel
Imports System.Drawing

''' <summary>
''' Converts RectangleF values to and from comma-separated text. Inheriting
''' ExpandableObjectConverter lets a property grid also show X, Y, Width and Height as child
''' entries.
''' </summary>
Public Class RectangleFConverter
    Inherits ExpandableObjectConverter
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                             ByVal sourceType As System.Type) As Boolean
        ' Only string input is handled here. Every other source type is decided by the base
        ' converter.
        If sourceType Is GetType(String) Then Return True
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                           ByVal destinationType As System.Type) As Boolean
        ' The base TypeConverter already reports String as a target, and String is the case
        ' ConvertTo handles.
        If destinationType Is GetType(RectangleF) Then Return True
        Return MyBase.CanConvertTo(context, destinationType)
    End Function
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                          ByVal culture As System.Globalization.CultureInfo,
                                          ByVal value As Object) As Object
        ' Text must be "x,y,width,height". Each part goes through Single.Parse, which reads numbers in the
        ' invariant culture.
        If TypeOf value Is String Then
            Try
                Dim str As String = value.ToString
                ' Parts may carry surrounding spaces because Single.Parse allows leading and
                ' trailing white space. Parts after the fourth are ignored, so "1,2,3,4,9" gives
                ' the same rectangle as "1,2,3,4".
                Dim strarr As String() = str.Split(","c)
                ' RectangleF is a structure, so any field not yet assigned starts at zero.
                Dim rect As RectangleF
                ' With fewer than four parts, indexing past the end throws, and the catch below
                ' turns that into an ArgumentException.
                If Not IsNothing(strarr) AndAlso strarr.Length > 0 Then
                    ' For example, "10,20.5,100,50" gives X=10, Y=20.5, Width=100, Height=50. A
                    ' decimal comma such as "20,5" would split into two parts and shift every
                    ' later value.
                    rect.X = Single.Parse(strarr(0), System.Globalization.CultureInfo.InvariantCulture)
                    rect.Y = Single.Parse(strarr(1), System.Globalization.CultureInfo.InvariantCulture)
                    rect.Width = Single.Parse(strarr(2), System.Globalization.CultureInfo.InvariantCulture)
                    rect.Height = Single.Parse(strarr(3), System.Globalization.CultureInfo.InvariantCulture)
                End If
                Return rect
            Catch ex As Exception
                ' Any parse or index failure surfaces as an ArgumentException naming the input
                ' text.
                Throw New ArgumentException("Can not convert '" & CStr(value) & "' to type " & value.GetType.ToString)
            End Try
        End If
        ' Non-string values, including Nothing, fall through to the base converter.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                        ByVal culture As System.Globalization.CultureInfo,
                                        ByVal value As Object,
                                        destinationType As System.Type) As Object
        ' Produces the same comma order that ConvertFrom reads back, e.g. X=1, Y=2, W=3, H=4 gives
        ' "1,2,3,4".
        If destinationType Is GetType(System.String) AndAlso TypeOf value Is RectangleF Then
            ' Formatting ignores the culture argument, so text written under one regional setting
            ' parses under another.
            Dim rect As RectangleF = DirectCast(value, RectangleF)
            Return rect.X.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                   rect.Y.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                   rect.Width.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                   rect.Height.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        ' Any other target type or value falls to the base converter.
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
