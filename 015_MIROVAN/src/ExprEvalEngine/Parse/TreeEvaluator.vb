Namespace ExprEvalEngine.Parse

    ''' <summary>
    '''   A derived class of Tree that evaluates the expression tree.
    ''' </summary>
    Public Class TreeEvaluator
        Inherits Tree

        ''' <summary>
        '''   Initializes a new instance of the TreeEvaluator class.
        ''' </summary>
        ''' 
        Public Sub New()
            ' This chains to the context overload with Nothing.
            Me.New(Nothing)
        End Sub

        ''' <summary>
        '''   Initializes a new instance of the TreeEvaluator class.
        ''' </summary>
        ''' 
        ''' <param name="context">
        '''   Context object for execution.
        ''' </param>
        ''' 
        Public Sub New(context As Context)
            ' The root has no token or text of its own; both are passed to Node as Nothing.
            MyBase.New(Nothing, Nothing)
            Me.Context = context
        End Sub

        ''' <summary>
        '''   Creates a node for the Abstract Syntact Tree (AST).
        ''' </summary>
        ''' 
        ''' <returns>
        '''   The Node object.
        ''' </returns>
        ''' 
        Public Overrides Function Create(token As Token, text As [String]) As Node
            ' Each created node is itself a TreeEvaluator, so every node in a tree built through
            ' Create has this type. Token and text are set through the properties because the
            ' constructor passes Nothing for both.
            Return New TreeEvaluator() With {
            .Token = token,
            .Text = text
        }
        End Function

        ''' <summary>
        '''   Evaluates the tree.
        ''' </summary>
        ''' 
        ''' <param name="paramlist">
        '''   A list of objects with values to evaluate by their position in the list.
        ''' </param>
        ''' 
        Public Overloads Function Evaluate(ParamArray Paramlist As Object()) As Object
            ' Overloads is used because the signature differs from Node.Evaluate, which also takes
            ' the tree.
            Return Nothing
        End Function

    End Class

End Namespace
