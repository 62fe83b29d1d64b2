' Property-level attribute carrying a width and height as a Size; the parameterless constructor
' leaves Size at 0 by 0.
Imports System.ComponentModel
Imports System.Drawing

<AttributeUsage(AttributeTargets.Property)> _
Public Class SizeAttribute
    Inherits Attribute

#Region " Fields "

    Private _size As Size

#End Region

#Region " Properties "

    Public ReadOnly Property Size() As Size
        Get
            Return _size
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        ' Width comes first, so (32, 16) gives a Size 32 wide and 16 high.
        _size = New Size(width, height)
    End Sub

#End Region

End Class
