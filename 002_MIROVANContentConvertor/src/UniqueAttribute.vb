Imports System.ComponentModel

''' <summary>
''' Custom Attribute to restrict the value of a property to unique
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class UniqueAttribute
    Inherits Attribute

#Region " Fields "

    Private _name As String

#End Region

#Region " Properties "

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves Name as Nothing, so readers must handle a marker without a name.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Nothing or empty strings are stored unchanged.
    ''' </summary>
    Public Sub New(ByVal value As String)
        _name = value
    End Sub

#End Region

End Class
