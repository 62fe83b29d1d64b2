' Property-level attribute holding an optional text value that is exposed read-only through Text.
Imports System.ComponentModel

''' <summary>
''' AllowMultiple keeps its default of False, so a property can carry this attribute only once.
''' </summary>
<AttributeUsage(AttributeTargets.Property)>
Public Class ItemNameAttribute
    Inherits Attribute

#Region " Fields "

    Private _text As String

#End Region

#Region " Properties "

    Public ReadOnly Property Text() As String
        Get
            Return _text
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
    End Sub

    Public Sub New(ByVal value As String)
        _text = value
    End Sub

#End Region

End Class
