' Holds an input string and an XSLT string, set through properties or the two-argument
' constructor. Transform returns the result as a string, and Saxon.Api is imported for the
' transformation.
Imports Saxon.Api

Namespace DataReportEngine
Public Class XSLTransformer

    Private _Input As String
    Private _Xslt As String

    Public Property Input As String
        Get
            Return Nothing
        End Get
        Set(value As String)
        End Set
    End Property

    Public Property Xslt As String
        Get
            Return Nothing
        End Get
        Set(value As String)
        End Set
    End Property

    Public Sub Clear()
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(ByVal Input As String, ByVal XSLT As String)
    End Sub

    Public Function Transform() As String
        Return Nothing
    End Function

End Class
End Namespace
