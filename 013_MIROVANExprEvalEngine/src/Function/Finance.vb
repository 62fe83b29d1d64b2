Namespace [Function]
''' <summary>
''' Financial formulas exposed to the expression engine. The constructors have the same shapes as
''' the other FunctionDelegate classes.
''' </summary>
Public Class Finance
    Inherits FunctionDelegate
    Public Sub New()
        'Blank
    End Sub
    Public Sub New(ByVal e As String)
        MyBase.New(e)
    End Sub
    ''' <summary>
    ''' Arguments go to FunctionDelegate unchanged. Omitted optional integers are passed as 0.
    ''' </summary>
    Public Sub New(ByVal e As String, ByVal x As [Delegate], Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
        MyBase.New(e, x, y, [as])
    End Sub
    Public Sub New(ByVal e As String, ByVal x As String, ByVal y As [Delegate], Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
        MyBase.New(e, x, y, [as], [by])
    End Sub
    ''' <summary>
    ''' Every formula takes its evaluated arguments as a single Object array and returns Object, so
    ''' callers must convert the result themselves.
    ''' </summary>
    Public Shared Function DDB(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FV(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function IPmt(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function NPer(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function Pmt(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function PPmt(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function PV(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function Rate(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function SLN(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function SYD(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function NPV(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function IRR(ByVal e As Object()) As Object
        Return Nothing
    End Function

End Class
    End Namespace
