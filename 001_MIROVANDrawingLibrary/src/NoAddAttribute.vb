''' <summary>
''' Property attribute holding a single NoAdd Boolean, False until the constructor sets it, readable
''' through a read-only property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class NoAddAttribute
    Inherits Attribute
    Private m_NoAdd As Boolean = False

    Public Sub New(ByVal NoAdd As Boolean)
        m_NoAdd = NoAdd
    End Sub

    Public ReadOnly Property NoAdd() As Boolean
        Get
            Return m_NoAdd
        End Get
    End Property

End Class
