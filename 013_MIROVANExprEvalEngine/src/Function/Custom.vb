' Defines expression functions by a parsed expression body instead of a .NET delegate. The
' constructor keeps the body node and the parameter Variables. Evaluate binds the call's arguments
' on the evaluator under the function's name, then evaluates that body with the same evaluator.
Namespace [Function]
Public Class Custom
    Inherits FunctionBase
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal name As String)
        MyBase.New()
        Me.Name = name
    End Sub
    Public Sub New(ByVal name As String, ByVal node As MIROVAN.ExprEvalEngine.Parse.Node, ByVal variables As Variables, Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        ' Chains to the full constructor with no description.
        Me.New(name, Nothing, node, variables, min_args, max_args)
    End Sub

    Public Sub New(ByVal name As String, ByVal description As String, ByVal node As MIROVAN.ExprEvalEngine.Parse.Node, ByVal variables As Variables, Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New()
        ' This is the body evaluated on each call; the name-only constructors leave it Nothing.
        m_node = node
        Me.Arguments = variables
        Me.Name = name
        Me.Description = description
        Me.MinParameters = min_args
        Me.MaxParameters = max_args
    End Sub

    Public Overrides Function Evaluate(ByVal args() As Object, ByVal eval As MIROVAN.ExprEvalEngine.Parse.TreeEvaluator) As Object
        ' Arguments must be added before evaluating, so the body can read them through
        ' eval.Parameters under this function's Name.
        eval.Parameters.Add(Me.Name, args)
        Return eval.Evaluate(m_node)
    End Function

    Private m_node As MIROVAN.ExprEvalEngine.Parse.Node ' Expr function node
End Class
End Namespace
