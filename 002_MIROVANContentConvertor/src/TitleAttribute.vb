Imports System.ComponentModel

''' <summary>
''' Custom Attribute to give us a Title to the property to allow us to change the Text Shown in the Property Grid
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class TitleAttribute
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

    ''' <summary>
    ''' Leaves Text as Nothing, so callers need their own fallback for the text shown in the grid.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The value is kept unchanged, including Nothing or an empty string.
    ''' </summary>
    Public Sub New(value As String)
        _text = value
    End Sub

#End Region

End Class
