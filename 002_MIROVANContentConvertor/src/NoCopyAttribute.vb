Imports System.ComponentModel

''' <summary>
''' Custom Attribute to allow us to Exclude a file from Copying to the destination
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class NoCopyAttribute
    Inherits Attribute

#Region " Fields "

    Private _nocopy As Boolean

#End Region

#Region " Properties "

    Public ReadOnly Property NoCopy() As Boolean
        Get
            Return _nocopy
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' NoCopy(False) still attaches the marker, so readers must check the value, not only whether
    ''' the attribute is present.
    ''' </summary>
    Public Sub New(ByVal nocopy As Boolean)
        _nocopy = nocopy
    End Sub

#End Region

End Class
