Namespace ExprEvalEngine.Function

    ''' <summary>
    ''' Derives from FunctionDelegate, and each constructor only forwards its arguments to the
    ''' matching base constructor.
    ''' </summary>
    Public Class LatLong : Inherits FunctionDelegate

        ''' <summary>
        ''' The base parameterless constructor runs implicitly.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal e As String)
            MyBase.New(e)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As [Delegate], Optional ByVal s As Integer = 0, Optional ByVal x As Integer = 0)
            MyBase.New(e, p, s, x)
        End Sub

        ''' <summary>
        ''' Arguments reach the base in this order, with omitted optional integers sent as 0.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal p As String, ByVal s As [Delegate], Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0)
            MyBase.New(e, p, s, x, y)
        End Sub

        Public Shared Function LatFromDegrees(ByVal e As Object()) As Object
        End Function

        Public Shared Function LongFromDegrees(ByVal e As Object()) As Object
        End Function

        Public Shared Function LatLongFromDegrees(ByVal e As Object()) As Object
        End Function

    End Class

End Namespace
