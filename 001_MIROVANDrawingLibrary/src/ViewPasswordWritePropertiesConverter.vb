Imports System
Imports System.ComponentModel

''' <summary>
''' Makes a ViewPasswordWrite editable as one line of text in a property grid: the row shows the
''' password, and typed text becomes a new instance.
''' </summary>
Public Class ViewPasswordWritePropertiesConverter
    Inherits ExpandableObjectConverter
    Public Sub New()
    End Sub

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Accepting String is what lets the user type into the collapsed row.
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function


    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(ViewPasswordWrite) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function


    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is [String] Then
            Try
                Dim s As String = value.ToString()
                Dim password As New ViewPasswordWrite()
                ' The whole text is wrapped in a one-element array without splitting, so commas
                ' are kept: "a,b" becomes the password "a,b".
                Dim spl As String() = New String() {s}
                If Not Object.Equals(spl, Nothing) Then
                    If (spl.Length > 0) AndAlso (Not Object.Equals(spl(0), Nothing)) Then
                        password.Password = Convert.ToString(spl(0))
                    End If
                End If
                ' A new ViewPasswordWrite is returned on each conversion rather than an existing
                ' one being updated.
                Return password
            Catch ex As Exception
                ' Any failure is rethrown as an ArgumentException quoting the typed text.
                Throw New ArgumentException("Can not convert '" & CType(value, [String]) & "' to type " + value.[GetType]().ToString())
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' Round-trips with ConvertFrom: ToString returns Password, so the shown text parses back
        ' to the same value.
        If destinationType Is GetType(String) AndAlso TypeOf value Is ViewPasswordWrite Then
            Dim password As ViewPasswordWrite = DirectCast(value, ViewPasswordWrite)
            Return password.ToString()
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function


End Class
