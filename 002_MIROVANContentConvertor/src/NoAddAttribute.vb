Imports System.ComponentModel

''' <summary>
''' Custom attribute to allow us to Exclude a file from the load from the thumbs.db
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class NoAddAttribute
    Inherits Attribute

#Region " Fields "

    Private _noadd As Boolean

#End Region

#Region " Properties "

    Public ReadOnly Property NoAdd() As Boolean
        Get
            Return _noadd
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' NoAdd(False) still attaches the marker, so readers must check the value, not only whether
    ''' the attribute is present.
    ''' </summary>
    Public Sub New(ByVal noadd As Boolean)
        _noadd = noadd
    End Sub

#End Region

End Class
