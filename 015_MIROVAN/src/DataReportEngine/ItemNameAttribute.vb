' Lets a property carry a text value, read back through Text; properties are the only allowed
' target.
Imports System.ComponentModel


Namespace DataReportEngine
<AttributeUsage(AttributeTargets.Property)> _
Public Class ItemNameAttribute
    Inherits Attribute

    Private _text As String
    Public ReadOnly Property Text() As String
        Get
            Return _text
        End Get
    End Property

    Public Sub New()
        ' With no argument, Text is an empty string rather than Nothing.
        Me.New(String.Empty)
    End Sub

    Public Sub New(text As String)

        _text = text
    End Sub

End Class
End Namespace
