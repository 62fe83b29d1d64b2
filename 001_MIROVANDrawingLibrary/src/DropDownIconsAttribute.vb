''' <summary>
''' Property attribute holding one Boolean flag, False until the constructor sets it, exposed
''' read-only as Icons.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class DropDownIconsAttribute
    Inherits Attribute
    Private m_Icons As Boolean = False

    Public Sub New(ByVal Icons As Boolean)
        m_Icons = Icons
    End Sub

    Public ReadOnly Property Icons() As Boolean
        Get
            Return m_Icons
        End Get
    End Property

End Class
