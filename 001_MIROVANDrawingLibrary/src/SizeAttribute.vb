' Property attribute exposing a read-only System.Drawing.Size value held in a private field.
Imports System.Drawing
<AttributeUsage(AttributeTargets.Property)> Public Class SizeAttribute
    Inherits Attribute
    Private m_Size As System.Drawing.Size

    Public ReadOnly Property Size() As System.Drawing.Size
        Get
            Return m_Size
        End Get
    End Property

End Class
