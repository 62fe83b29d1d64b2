' Property attribute holding an integer maximum length. MultiLineTextEditor reads it from the
' edited property's descriptor and copies it to its TextBox.MaxLength.
Imports System.ComponentModel
<AttributeUsage(AttributeTargets.Property)> Public Class MaxLengthAttribute
    Inherits Attribute
    Private m_MaxLength As Int32 = 0

    Public Sub New(ByVal MaxLength As Int32)
        MyBase.New()
        m_MaxLength = MaxLength
    End Sub

    Public ReadOnly Property MaxLength() As Int32
        Get
            Return m_MaxLength
        End Get
    End Property

End Class
