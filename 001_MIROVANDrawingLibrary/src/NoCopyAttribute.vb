''' <summary>
''' Property attribute holding a single NoCopy Boolean, False until the constructor sets it,
''' readable through a read-only property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class NoCopyAttribute
    Inherits Attribute
    Private m_NoCopy As Boolean = False

    Public Sub New(ByVal NoCopy As Boolean)
        m_NoCopy = NoCopy
    End Sub

    Public ReadOnly Property NoCopy() As Boolean
        Get
            Return m_NoCopy
        End Get
    End Property

End Class
