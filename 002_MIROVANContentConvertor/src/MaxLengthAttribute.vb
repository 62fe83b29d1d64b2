Imports System.ComponentModel

''' <summary>
''' Custom Attribute to allow us to restrict the Length of a Property
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class MaxLengthAttribute
    Inherits Attribute

#Region " Fields "

    Private _maxLength As Integer

#End Region

#Region " Properties "

    Public ReadOnly Property MaxLength() As Integer
        Get
            Return _maxLength
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' The length is stored as given; zero or negative values are accepted, so readers decide what
    ''' they mean.
    ''' </summary>
    Public Sub New(ByVal value As Integer)
        _maxLength = value
    End Sub

#End Region

End Class
