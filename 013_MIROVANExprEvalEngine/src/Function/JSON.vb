' Declares a FunctionDelegate subclass of three shared operations on the evaluator's Object
' argument array, plus a JQuery overload that takes two Strings and returns a String. The four
' constructors forward their arguments unchanged to the matching FunctionDelegate constructor.
Namespace [Function]
''' <summary>
''' The nested Namespace blocks resolve to MIROVAN.ExprEvalEngine.Function, the same namespace as
''' the other delegate classes.
''' </summary>
Public Class JSON
    Inherits FunctionDelegate
    Public Sub New()
        'Blank
    End Sub
    Public Sub New(ByVal e As String)
        MyBase.New(e)
    End Sub
    Public Sub New(ByVal e As String, ByVal x As [Delegate], Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
        MyBase.New(e, x, y, [as])
    End Sub
    Public Sub New(ByVal e As String, ByVal x As String, ByVal y As [Delegate], Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
        MyBase.New(e, x, y, [as], [by])
    End Sub
    Public Shared Function JQuery(ByVal e As Object()) As Object
        Return Nothing
    End Function
    ''' <summary>
    ''' Overload resolution picks this form only for two String-typed arguments; a single Object
    ''' array binds to the form above.
    ''' </summary>
    Public Shared Function JQuery(ByVal e As String, ByVal x As String) As String
        Return Nothing
    End Function
    Public Shared Function JSonIndent(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function JSonToXML(ByVal e As Object()) As Object
        Return Nothing
    End Function

End Class
End Namespace
