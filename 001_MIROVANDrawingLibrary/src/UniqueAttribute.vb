''' <summary>
''' Property attribute holding a Name string, empty by default and replaced by the constructor
''' argument.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class UniqueAttribute
    Inherits Attribute
    Private m_Name As String = String.Empty

    Public Sub New(ByVal Name As String)
        m_Name = Name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

End Class
