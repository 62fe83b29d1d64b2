''' <summary>
''' Property attribute holding a single Indexes string, stored exactly as passed to the constructor
''' and exposed read-only.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class IconsIndexAttribute
    Inherits Attribute
    Private m_Indexes As String

    Public Sub New(ByVal Indexes As String)
        m_Indexes = Indexes
    End Sub

    Public ReadOnly Property Indexes() As String
        Get
            Return m_Indexes
        End Get
    End Property

End Class
