''' <summary>
''' Property attribute storing a Type given to its constructor, returned through the read-only Type
''' property.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class TypeAttribute
    Inherits Attribute
    Private m_Type As Type

    Public Sub New(ByVal Type As Type)
        m_Type = Type
    End Sub

    Public ReadOnly Property Type() As Type
        Get
            Return m_Type
        End Get
    End Property

End Class
