Imports System
Imports System.ComponentModel

Imports System.Web

''' <summary>
''' Lets a property grid show a DataURIBuilder as an expandable row that can also be edited as one
''' line of text: typed text is parsed in ConvertFrom, and the builder is shown through its ToString
''' in ConvertTo.
''' </summary>
Public Class DataURIPropertiesConverter
    Inherits ExpandableObjectConverter

    Public Sub New()
    End Sub

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Accepting String is what lets the grid row take typed text; other source types are left
        ' to the expandable base converter.
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function


    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(DataURIBuilder) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function


    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is [String] Then
            Try
                Dim s As String = value.ToString()
                Dim builder As New DataURIBuilder()
                ' Only the part before the first comma is used, e.g. "abc,def" builds from "abc";
                ' Split on a non-null string returns at least one element, so text without commas
                ' is passed whole.
                Dim spl As String() = s.Split(","c)
                If Not Object.Equals(spl, Nothing) Then
                    If (spl.Length > 0) AndAlso (Not Object.Equals(spl(0), Nothing)) Then
                        builder = New DataURIBuilder(Convert.ToString(spl(0)))
                    End If
                End If
                Return builder
            Catch ex As Exception
                ' Any failure while building the DataURIBuilder is rethrown as an
                ' ArgumentException that quotes the input text.
                Throw New ArgumentException("Can not convert '" & CType(value, [String]) & "' to type " + value.[GetType]().ToString())
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' Only String output for a DataURIBuilder value is handled here; every other pairing goes
        ' to the base converter.
        If destinationType Is GetType(String) AndAlso TypeOf value Is DataURIBuilder Then
            Dim builder As DataURIBuilder = CType(value, DataURIBuilder)
            Return builder.ToString()
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function


End Class
