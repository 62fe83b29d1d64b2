' Property-level attribute that carries an optional text value, read back through Text; using the
' parameterless constructor leaves Text as Nothing.
Imports System.ComponentModel

''' <summary>
''' Custom Attribute to Specify a Basename Attribute (Personal Preference)
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class BaseNameAttribute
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

    ''' <summary>
    ''' The string is stored as given, so Nothing or an empty string passes straight through to
    ''' Text.
    ''' </summary>
    Public Sub New(ByVal value As String)
        _text = value
    End Sub

#End Region

End Class
