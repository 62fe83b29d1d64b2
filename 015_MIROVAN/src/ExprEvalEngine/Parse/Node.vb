Imports System.Xml.Serialization

Namespace ExprEvalEngine.Parse

    ''' <summary>
    '''   Represents a parse or semantic tree node.
    ''' </summary>
    <Serializable()>
    <XmlInclude(GetType(Tree))>
    Public Class Node

        ''' <summary>
        ''' The list is created in the only constructor, so Nodes is never Nothing after
        ''' construction.
        ''' </summary>
        Private _Nodes As List(Of Node)

        Private _Token As Token

        ''' <summary>
        ''' Parent, Context and Nodes are kept out of XML serialization. The back reference to
        ''' Parent would otherwise form a cycle that XmlSerializer cannot write.
        ''' </summary>
        Private _Parent As Node

        Private _Text As String

        Private _Context As Context

        ''' <summary>
        '''   Initializes a new instance of the Node class.
        ''' </summary>
        ''' 
        ''' <param name="token">
        '''   The Token value.
        ''' </param>
        ''' 
        ''' <param name="text">
        '''   The Node name.
        ''' </param>
        Protected Sub New(token As Token, text As [String])
            MyBase.New()
            Me._Nodes = New List(Of Node)()
            Me._Token = token
            Me._Text = text
        End Sub

        ''' <summary>
        '''   Gets or sets the token represented by the node.
        ''' </summary>
        ''' 
        Public Property Token() As Token
            Get
                Return Me._Token
            End Get
            Set(value As Token)
                Me._Token = value
            End Set
        End Property

        ''' <summary>
        '''   Gets or sets the parent node in the tree.
        ''' </summary>
        ''' 
        <XmlIgnore()>
        Public Property Parent() As Node
            Get
                Return Me._Parent
            End Get
            Set(value As Node)
                Me._Parent = value
            End Set
        End Property

        ''' <summary>
        '''   Gets or sets the node text.
        ''' </summary>
        ''' 
        Public Property Text() As String
            Get
                Return Me._Text
            End Get
            Set(value As String)
                Me._Text = value
            End Set
        End Property

        ''' <summary>
        '''   Gets or sets the node context.
        ''' </summary>
        ''' 
        <XmlIgnore()>
        Public Property Context() As Context
            Get
                Return Me._Context
            End Get
            Set(value As Context)
                Me._Context = value
            End Set
        End Property

        ''' <summary>
        '''   Gets the list of child nodes.
        ''' </summary>
        ''' 
        <XmlIgnore()>
        Public ReadOnly Property Nodes() As List(Of Node)
            Get
                ' The live list is returned. Adding a child here does not set the child's Parent,
                ' so that must be done separately.
                Return Me._Nodes
            End Get
        End Property

        ''' <summary>
        '''   Creates a node for the Abstract Syntact Tree (AST).
        ''' </summary>
        ''' 
        ''' <returns>
        '''   The Node object.
        ''' </returns>
        Public Overridable Function Create(token As Token, text As [String]) As Node
            ' Subclasses override this factory. Code that builds nodes through Create then gets
            ' the subclass type without knowing it.
            Return New Node(token, text)
        End Function

        ''' <summary>
        '''   Gets the node value based on its type.
        ''' </summary>
        ''' 
        ''' <param name="tree">
        '''   The tree to walk. 
        ''' </param>
        ''' 
        ''' <param name="index">
        '''   The node index to start from.
        ''' </param>
        ''' 
        ''' <param name="endIndex">
        '''   References the last index in the tree with the node.
        ''' </param>
        Protected Function GetValue(tree As Tree, index As Integer, ByRef endIndex As Integer) As Object

            Return Nothing

        End Function

        ''' <summary>
        '''   Evaluates an AST node.
        ''' </summary>
        ''' 
        ''' <param name="tree">
        '''   The program tree.
        ''' </param>
        ''' 
        ''' <param name="paramlist">
        '''   A list of objects with values to evaluate by their position in the list.
        ''' </param>
        Protected Friend Function Evaluate(tree As Tree, ParamArray paramlist() As Object) As Object
            ' Protected Friend makes this visible to subclasses and to the whole assembly.
            ' TreeEvaluator adds a public overload with a different parameter list.
            Return Nothing
        End Function

        Private Function EvalExpressionMethodOrVar(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation2(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation3(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation4(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation5(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation6(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation7(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation8(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation9(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation10(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation11(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation12(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation13(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation14(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation15(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function ResolveNode(ByVal node As Node) As Node
            Return Nothing
        End Function

        Private Function EvalOperation16(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation17(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation18(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation19(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation20(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

        Private Function EvalOperation21(ByVal tree As Tree, ParamArray paramlist() As Object) As Object
            Return Nothing
        End Function

    End Class

End Namespace
