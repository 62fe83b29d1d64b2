Imports System
Imports System.ComponentModel

''' <summary>
''' Custom Attribute to pass through a Type value if we dont want to restrict the value to the Property type
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class TypeAttribute
    Inherits Attribute

#Region " Fields "

    Private _type As Type

#End Region

#Region " Properties "

    Public ReadOnly Property Type() As Type
        Get
            Return _type
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves Type as Nothing, so readers get no type to use in place of the property's declared
    ''' type.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Nothing is accepted here and stored as is.
    ''' </summary>
    Public Sub New(ByVal type As Type)
        _type = type
    End Sub

#End Region

End Class
