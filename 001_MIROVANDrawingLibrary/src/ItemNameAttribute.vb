''' <summary>
''' Property attribute storing one string from its constructor, returned unchanged by the read-only
''' Text property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class ItemNameAttribute
    Inherits Attribute
    Private m_Text As String

    Public Sub New(ByVal Text As String)
        m_Text = Text
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return m_Text
        End Get
    End Property

End Class
