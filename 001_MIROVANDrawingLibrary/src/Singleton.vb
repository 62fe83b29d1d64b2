' Lazily creates one shared instance of T with Activator.CreateInstance, which needs a public
' parameterless constructor. Each closed type Singleton(Of X) has its own shared field, so each T
' gets its own instance.
Option Strict On

Public Class Singleton(Of T As Class)
    Private Shared m_instance As T

    Shared ReadOnly Property Instance() As T
        Get
            If (m_instance Is Nothing) Then
                m_instance = Instantiate()
            End If
            Return m_instance
        End Get
    End Property

    Private Shared Function Instantiate() As T
        Return Activator.CreateInstance(Of T)()

    End Function
End Class
