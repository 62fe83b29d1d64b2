#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Xml.Serialization

#End Region

#Region "LinearAlgebra Namespace"

#Region "RREF"
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class RREF
#Region "Members"
    Private m_result As Double(,)
    Private m_pivot As Integer()
    Private M As Integer
    Private N As Integer
    Private f_var As Integer?

#End Region

#Region "Properties"
    Public Property Rows() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Property Cols() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
#End Region

#Region "Constructors"
    ' FINDS RREF OF ARRAY CREATED
    Public Sub New(ByVal matrix As Double(,), Optional ByVal inPlace As Boolean = False)
        m_result = DirectCast(matrix.Clone(), Double(,))

        M = m_result.GetLength(0)
        N = m_result.GetLength(1)

        ' INITIALIZE PIVOTING ARRAY
        m_pivot = New Integer(M - 1) {}
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(RREF))
    End Sub
#End Region

#Region "Return"
    Public ReadOnly Property Pivot() As Integer()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Result() As Double(,)
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property FreeVariables() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

#Region "Private"
    Private Function getPivot() As Integer
        Return 0
    End Function
#End Region
End Class
#End Region

#Region "EigenValueDecomposition"
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public NotInheritable Class EigenvalueDecomposition
    Implements ICloneable
#Region "Members"
    Private n As Integer
    Private V As Double()
    Private realEig As Double(,)
    Private H As Double(,)
    Private imagEig As Double(,)
    Private d As Double()
    Private e As Double()
    Private rootsFound As Boolean
    Private cachedRank As Integer?
    Private Const eps As Double = 2.22044604925032E-16
#End Region

#Region "Properties"
    Public ReadOnly Property Rank() As Integer
        Get
            Return 0
        End Get
    End Property
#End Region

#Region "Constructors"
    Public Sub New(ByVal value As Double(,))
        Me.New(value, False, False, True)
    End Sub

    Public Sub New(ByVal value As Double(,), ByVal assumeSymmetric As Boolean, Optional ByVal inPlace As Boolean = False, Optional ByVal sort As Boolean = False)
    End Sub

    Private Sub New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(EigenvalueDecomposition))
    End Sub
#End Region

#Region "Property"
    Public ReadOnly Property RealEigenvalues() As Double()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ImaginaryEigenvalues() As Double()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Eigenvectors() As Double(,)
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property DiagonalMatrix() As Double(,)
        Get
            Return Nothing
        End Get
    End Property
#End Region

#Region "Private"
#Region "Symmetric Matrix"
    Private Sub Tridiagonalize()
    End Sub

    Private Sub DiagonalizeTridiagonal()
    End Sub
#End Region

#Region "Non-Symmetric"
    Private Sub ReduceToHessenberg()
    End Sub

    Private Shared Sub ComplexDivide(ByVal xr As Double, ByVal xi As Double, ByVal yr As Double, ByVal yi As Double, ByRef resultReal As Double, ByRef resultImag As Double)
    End Sub

    Private Sub HessenbergToRealSchur()
    End Sub
#End Region
#End Region

#Region "Clone"
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Nothing
    End Function
#End Region

#Region "Sort Algorithms"
    Private Shared Function mergeSort(Of T)(ByRef es As T, ByVal value As T) As T
    End Function
#End Region
End Class
#End Region

#Region "LUJaggedDecomposition"
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public NotInheritable Class JaggedLuDecomposition
    Implements ICloneable
#Region "Members"
    '''   Pivoting vector.
    Private pivotVector As Integer()

    '''   Pivoting sign.
    Private pivotSign As Integer

    '''   Internal storage of the decomposition data.
    Private lu As Double()()

    '''   Internal storage of the matrix dimension and
    '''   singularity state.
    Private rows As Integer, cols As Integer
    Private singular As Boolean?

    '''   Cached value of the matrix determinant.
    Private cachedDeterminant As Double?
    Private cachedLogDeterminant As Double?

    '''   Cached value of the lower triangular factor.
    Private lower As Double()()

    '''   Cached value of the upper triangular factor.
    Private upper As Double()()
#End Region

#Region "Constructor"
    '''   Constructs a new Jagged Lower-Upper Triangular Matrix
    '''   Decomposition.
    Public Sub New(ByVal value As Double()(), Optional ByVal inPlace As Boolean = False)
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Decomposition() As Double()()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Nonsingular() As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property Determinant() As Double
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property LogDeterminant() As Double
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property LowerTriangularFactor() As Double()()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property UpperTriangularFactor() As Double()()
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PivotPermutationVector() As Integer()
        Get
            Return Nothing
        End Get
    End Property
#End Region

#Region "Methods"
    Public Function Inverse() As Double()()
        Return Nothing
    End Function

    Public Function Solve(ByVal value As Double()()) As Double()()
        Return Nothing
    End Function

    Public Function SolveTranspose(ByVal value As Double()()) As Double()()
        Return Nothing
    End Function

    Public Function Solve(ByVal value As Double()) As Double()
        Return Nothing
    End Function
#End Region

#Region "Initialization"
    '''   Initializes a new instance of the <see cref="JaggedLuDecomposition"/> class.
    Private Sub New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(JaggedLuDecomposition))
    End Sub
#End Region

#Region "Clone"
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Nothing
    End Function
#End Region
End Class
#End Region

#End Region

#Region "ExprEvalEngine.Parse Namespace"

Namespace Parse

#Region "Error"
<Serializable(), LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class [Error]
#Region "Members"
    '''   The message associated with the <see cref="T:Error"/>.
    Private m_message As String

    '''   The error code associated with this <see cref="T:Error"/>.
    Private m_code As ErrorEnum

    '''   The line number where the <see cref="T:Error"/> was found.
    Private m_line As Integer

    '''   The column number where the <see cref="T:Error"/> was found
    '''   inside the <see cref="P:Line"/>.
    Private m_col As Integer

    '''   The absolute position when the <see cref="T:Error"/> was found
    '''   inside the parsing source.
    Private m_position As Integer

    '''   The <see cref="P:Length"/> of the <see cref="T:Error"/>.
    Private m_length As Integer
#End Region

#Region "Initialization"
    '''   Creates a new instance of the <see cref="T:Error"/> class
    Public Sub New()
    End Sub

    '''   Creates a new instance of the <see cref="T:Error"/> class
    Public Sub New(ByVal message As String, ByVal code As ErrorEnum)
        m_message = message
        m_code = code
    End Sub

    '''   Creates a new instance of the <see cref="T:Error"/> class.
    Public Sub New(ByVal message As String, ByVal code As ErrorEnum, ByVal node As Node)
        m_message = message
        m_code = code
        If node IsNot Nothing AndAlso node.Token IsNot Nothing Then
            m_position = node.Token.StartPos
            m_length = node.Token.Length
        End If
    End Sub

    '''   Creates a new instance of the <see cref="T:Error"/> class
    Public Sub New(ByVal message As String, ByVal code As ErrorEnum, ByVal line As Integer, _
     ByVal column As Integer, ByVal position As Integer, ByVal length As Integer)
        m_message = message
        m_code = code
        m_line = line
        m_col = column
        m_position = position
        m_length = length
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType([Error]))
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Code() As ErrorEnum
        Get
            Return m_code
        End Get
    End Property

    Public ReadOnly Property Line() As Integer
        Get
            Return m_line
        End Get
    End Property

    Public ReadOnly Property Column() As Integer
        Get
            Return m_col
        End Get
    End Property

    Public ReadOnly Property Position() As Integer
        Get
            Return m_position
        End Get
    End Property

    Public ReadOnly Property Length() As Integer
        Get
            Return m_length
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return m_message
        End Get
    End Property
#End Region

#Region "ErrorEnum"
    Public Enum ErrorEnum As Integer
        Unexpected_Token_Type_Expected = 0

        Unexpected_Token_Type = 1

        Invalid_Unary_Expression = 2

        Invalid_Unary_Expression_MINUS = 3

        Invalid_Unary_Expression_NOT = 4

        Invalid_Primary_Expression = 5

        Invalid_Evaluation_Expression = 6

        Invalid_Parser = 7

        Invalid_Literal_Format = 8

        Invalid_Integer_Literal_Format = 9

        Invalid_Real_Literal = 10

        Invalid_String_Literal = 11

        No_Context_Defined = 12

        Stack_Overflow = 13

        Fuction_Not_Defined = 14

        Min_Function_Parameters = 15

        Max_Function_Parameters = 16

        Variable_Not_Defined = 17

        Assign_Function_or_Variable = 18

        Cannot_Overwrite_Functions = 19

        Function_Declaration_Variables = 20
    End Enum
#End Region
End Class
#End Region

#Region "Errors"
<Serializable(), LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class Errors
    Inherits System.Collections.Generic.List(Of [Error])

    Public Sub New()
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(Errors))
    End Sub
End Class
#End Region

#Region "Node Tree"
#Region "Node"
<Serializable(), XmlInclude(GetType(Tree)), LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class Node
#Region "Members"
    Private m_nodes As List(Of Node)
    Private m_token As Token
    Private m_parent As Node
    Private m_text As String
    Private m_context As Context
#End Region

#Region "Initialization"
    Protected Sub New(ByVal token As Token, ByVal text As String)
        m_nodes = New List(Of Node)()
        m_token = token
        m_text = text
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(Node))
    End Sub
#End Region

#Region "Properties"
    Public Property Token() As Token
        Get
            Return m_token
        End Get
        Set(ByVal value As Token)
            m_token = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Parent() As Node
        Get
            Return m_parent
        End Get
        Set(ByVal value As Node)
            m_parent = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Context() As Context
        Get
            Return m_context
        End Get
        Set(ByVal value As Context)
            m_context = value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property Nodes() As List(Of Node)
        Get
            Return m_nodes
        End Get
    End Property
#End Region

#Region "Methods"
    Public Overridable Function Create(ByVal token As Token, ByVal text As String) As Node
        Return New Node(token, text)
    End Function

    '''   Evaluates the child node at index; exp receives the index that follows it
    '''   (where an operator of a chain stands).
    Protected Function GetValue(ByVal tree As Tree, ByVal index As Integer, ByRef exp As Integer) As Object
        exp = index + 1
        Return Me.Nodes(index).Evaluate(tree)
    End Function

    '''   Internally called to evaluate nodes from the <see cref="T:Tree"/>
    '''   Expects parameterlist to be in the form of parameter1, value1, parameter2, value2...
    Protected Friend Function Evaluate(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        If Me.Token Is Nothing Then
            ' The root of a tree holds no token: its first node is the start of the expression.
            If Me.Nodes.Count = 0 Then Return Fail(tree, "Nothing has been parsed.", [Error].ErrorEnum.Invalid_Parser)
            Return Me.Nodes(0).Evaluate(tree, paramlist)
        End If

        Select Case CType(Me.Token.Type, TokenType)
            Case TokenType.Start : Return EvalStart(tree, paramlist)
            Case TokenType.Function : Return EvalFunction(tree, paramlist)
            Case TokenType.PrimaryExpression : Return EvalPrimaryExpression(tree, paramlist)
            Case TokenType.ParenthesizedExpression : Return EvalParenthesizedExpression(tree, paramlist)
            Case TokenType.RelationalExpression : Return EvalRelationalExpression(tree, paramlist)
            Case TokenType.ConditionalExpression : Return EvalConditionalExpression(tree, paramlist)
            Case TokenType.AdditiveExpression : Return EvalAdditiveExpression(tree, paramlist)
            Case TokenType.MultiplicativeExpression : Return EvalMultiplicativeExpression(tree, paramlist)
            Case TokenType.UnaryExpression : Return EvalUnaryExpression(tree, paramlist)
            Case TokenType.PowerExpression : Return EvalPowerExpression(tree, paramlist)
            Case TokenType.SecondaryExpression : Return EvalSecondaryExpression(tree, paramlist)
            Case TokenType.Literal : Return EvalLiteral(tree, paramlist)
            Case TokenType.IntegerLiteral : Return EvalIntegerLiteral(tree, paramlist)
            Case TokenType.RealLiteral : Return EvalRealLiteral(tree, paramlist)
            Case TokenType.StringLiteral : Return EvalStringLiteral(tree, paramlist)
            Case TokenType.Variable : Return EvalVariable(tree, paramlist)
            Case TokenType.Assignment : Return EvalAssignment(tree, paramlist)
            Case TokenType.EqualityExpression : Return EvalEqualityExpression(tree, paramlist)
            Case TokenType.LogicalExpression : Return EvalLogicalExpression(tree, paramlist)
            Case TokenType.Params : Return EvalParams(tree, paramlist)
            Case TokenType.Array : Return EvalArray(tree, paramlist)
            Case Else
                ' A terminal stands for its own text.
                Return Me.Token.Text
        End Select
    End Function

    Private Function EvalStart(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim context As Context = tree.Context
        If context Is Nothing Then Return Fail(tree, "No context is defined for the evaluation.", [Error].ErrorEnum.No_Context_Defined)

        If paramlist IsNot Nothing Then
            For i As Integer = 0 To paramlist.Length - 2 Step 2
                VariableScope(context)(CStr(paramlist(i))) = paramlist(i + 1)
            Next
        End If

        ' Statements are separated by semicolons; the value of the last one is the result.
        Dim result As Object = Nothing
        For Each n As Node In Me.Nodes
            If n.Token.Type = TokenType.SEMICOLON OrElse n.Token.Type = TokenType.EOF_ Then Continue For
            result = n.Evaluate(tree)
        Next
        Return result
    End Function

    Private Function EvalFunction(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim name As String = Me.Nodes(0).Token.Text
        Dim args() As Object = New Object() {}
        If Me.Nodes.Count > 3 Then args = DirectCast(Me.Nodes(2).Evaluate(tree), Object())

        Dim evaluator As TreeEvaluator = TryCast(tree, TreeEvaluator)
        If evaluator Is Nothing Then Return Fail(tree, "Functions are called through a TreeEvaluator.", [Error].ErrorEnum.Invalid_Parser)
        Return evaluator.Invoke(name, args, Me)
    End Function

    Private Function EvalPrimaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        If Me.Nodes.Count <> 1 Then Return Fail(tree, "Invalid primary expression.", [Error].ErrorEnum.Invalid_Primary_Expression)
        Return Me.Nodes(0).Evaluate(tree)
    End Function

    Private Function EvalParenthesizedExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' ( expression )
        Return Me.Nodes(1).Evaluate(tree)
    End Function

    Private Function EvalRelationalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim i As Integer
        Dim value As Object = GetValue(tree, 0, i)
        While i < Me.Nodes.Count
            Dim op As Integer = Me.Nodes(i).Token.Type
            Dim right As Object = GetValue(tree, i + 1, i)
            Try
                Select Case op
                    Case TokenType.LESSTHAN : value = CBool(value < right)
                    Case TokenType.LESSEQUAL : value = CBool(value <= right)
                    Case TokenType.GREATERTHAN : value = CBool(value > right)
                    Case TokenType.GREATEREQUAL : value = CBool(value >= right)
                End Select
            Catch ex As Exception
                Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
            End Try
        End While
        Return value
    End Function

    Private Function EvalConditionalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' condition ? whenTrue : whenFalse; only the branch chosen is evaluated.
        Dim condition As Object = Me.Nodes(0).Evaluate(tree)
        If Me.Nodes.Count = 1 Then Return condition
        Dim choice As Boolean
        Try
            choice = CBool(condition)
        Catch ex As Exception
            Return Fail(tree, "The condition does not give True or False: " & ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
        End Try
        Return Me.Nodes(If(choice, 2, 4)).Evaluate(tree)
    End Function

    Private Function EvalAdditiveExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim i As Integer
        Dim value As Object = GetValue(tree, 0, i)
        While i < Me.Nodes.Count
            Dim op As Integer = Me.Nodes(i).Token.Type
            Dim right As Object = GetValue(tree, i + 1, i)
            Try
                Select Case op
                    Case TokenType.PLUS
                        ' Text joined to anything is joined as text.
                        If TypeOf value Is String OrElse TypeOf right Is String Then
                            value = CStr(value) & CStr(right)
                        Else
                            value = value + right
                        End If
                    Case TokenType.MINUS : value = value - right
                    Case TokenType.AMP : value = CStr(value) & CStr(right)
                End Select
            Catch ex As Exception
                Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
            End Try
        End While
        Return value
    End Function

    Private Function EvalMultiplicativeExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim i As Integer
        Dim value As Object = GetValue(tree, 0, i)
        While i < Me.Nodes.Count
            Dim op As Integer = Me.Nodes(i).Token.Type
            Dim right As Object = GetValue(tree, i + 1, i)
            Try
                Select Case op
                    Case TokenType.ASTERISK : value = value * right
                    Case TokenType.SLASH : value = value / right
                    Case TokenType.PERCENT : value = value Mod right
                End Select
            Catch ex As Exception
                Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
            End Try
        End While
        Return value
    End Function

    Private Function EvalUnaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        If Me.Nodes.Count = 1 Then Return Me.Nodes(0).Evaluate(tree)

        Dim value As Object = Me.Nodes(1).Evaluate(tree)
        Select Case Me.Nodes(0).Token.Type
            Case TokenType.MINUS
                If Not IsNumber(value) Then Return Fail(tree, "Minus needs a number.", [Error].ErrorEnum.Invalid_Unary_Expression_MINUS)
                Return -value
            Case TokenType.PLUS
                If Not IsNumber(value) Then Return Fail(tree, "Plus needs a number.", [Error].ErrorEnum.Invalid_Unary_Expression)
                Return value
            Case TokenType.BANG
                If Not TypeOf value Is Boolean Then Return Fail(tree, "Not needs True or False.", [Error].ErrorEnum.Invalid_Unary_Expression_NOT)
                Return Not CBool(value)
        End Select
        Return Fail(tree, "Invalid unary expression.", [Error].ErrorEnum.Invalid_Unary_Expression)
    End Function

    Private Function EvalPowerExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim value As Object = Me.Nodes(0).Evaluate(tree)
        If Me.Nodes.Count = 1 Then Return value
        Dim power As Object = Me.Nodes(2).Evaluate(tree)
        If Not IsNumber(value) OrElse Not IsNumber(power) Then Return Fail(tree, "Power needs numbers.", [Error].ErrorEnum.Invalid_Evaluation_Expression)
        Return CDbl(value) ^ CDbl(power)
    End Function

    Private Function EvalSecondaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' value[index][index]...
        Dim value As Object = Me.Nodes(0).Evaluate(tree)
        For i As Integer = 2 To Me.Nodes.Count - 1 Step 3
            Dim index As Object = Me.Nodes(i).Evaluate(tree)
            Try
                If TypeOf value Is String Then
                    value = CStr(value).Chars(CInt(index)).ToString()
                ElseIf TypeOf value Is IDictionary Then
                    value = DirectCast(value, IDictionary)(index)
                ElseIf TypeOf value Is IList Then
                    value = DirectCast(value, IList)(CInt(index))
                Else
                    Return Fail(tree, "The value can not be indexed.", [Error].ErrorEnum.Invalid_Evaluation_Expression)
                End If
            Catch ex As Exception
                Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
            End Try
        Next
        Return value
    End Function

    Private Function EvalLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim node As Node = Me.Nodes(0)
        Select Case node.Token.Type
            Case TokenType.BOOLEANLITERAL : Return String.Equals(node.Token.Text, "true", StringComparison.OrdinalIgnoreCase)
            Case TokenType.NULLLITERAL : Return Nothing
            Case Else : Return node.Evaluate(tree)
        End Select
    End Function

    Private Function EvalIntegerLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim token As Token = Me.Nodes(0).Token
        Dim value As Long
        Dim valid As Boolean
        If token.Type = TokenType.HEXINTEGER Then
            valid = Long.TryParse(token.Text.Substring(2), Globalization.NumberStyles.AllowHexSpecifier, Globalization.CultureInfo.InvariantCulture, value)
        Else
            valid = Long.TryParse(token.Text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, value)
        End If
        If Not valid Then Return Fail(tree, "Invalid integer '" & token.Text & "'.", [Error].ErrorEnum.Invalid_Integer_Literal_Format)
        If value >= Integer.MinValue AndAlso value <= Integer.MaxValue Then Return CInt(value)
        Return value
    End Function

    Private Function EvalRealLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim token As Token = Me.Nodes(0).Token
        Dim value As Double
        If Not Double.TryParse(token.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) _
            OrElse Double.IsInfinity(value) Then
            Return Fail(tree, "Invalid real number '" & token.Text & "'.", [Error].ErrorEnum.Invalid_Real_Literal)
        End If
        Return value
    End Function

    Private Function EvalStringLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' "text" with a doubled quote standing for one quote.
        Dim text As String = Me.Nodes(0).Token.Text
        If text.Length < 2 OrElse Not text.StartsWith("""") OrElse Not text.EndsWith("""") Then
            Return Fail(tree, "Invalid string " & text & ".", [Error].ErrorEnum.Invalid_String_Literal)
        End If
        Return text.Substring(1, text.Length - 2).Replace("""""", """")
    End Function

    Private Function FindRoot(ByVal node As Node) As Node
        While node.Parent IsNot Nothing
            node = node.Parent
        End While
        Return node
    End Function

    Private Function EvalVariable(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim name As String = Me.Nodes(0).Token.Text
        Dim context As Context = tree.Context
        If context Is Nothing Then Return Fail(tree, "No context is defined for the evaluation.", [Error].ErrorEnum.No_Context_Defined)

        Dim value As Object = Nothing
        If context.Scope IsNot Nothing AndAlso context.Scope.TryGetValue(name, value) Then Return value
        If context.Globals IsNot Nothing AndAlso context.Globals.TryGetValue(name, value) Then Return value
        Return Fail(tree, "Variable '" & name & "' is not defined.", [Error].ErrorEnum.Variable_Not_Defined)
    End Function

    Private Function EvalAssignment(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim context As Context = tree.Context
        If context Is Nothing Then Return Fail(tree, "No context is defined for the evaluation.", [Error].ErrorEnum.No_Context_Defined)

        ' The target is found under the wrappers that hold a single node.
        Dim target As Node = Me.Nodes(0)
        While target.Nodes.Count = 1 AndAlso target.Token.Type <> TokenType.Variable
            target = target.Nodes(0)
        End While

        Select Case target.Token.Type
            Case TokenType.Variable
                Dim value As Object = Me.Nodes(2).Evaluate(tree)
                VariableScope(context)(target.Nodes(0).Token.Text) = value
                Return value

            Case TokenType.Function
                ' name(a, b) := expression declares a function of the variables a and b.
                Dim name As String = target.Nodes(0).Token.Text
                Dim variables As New Variables()
                If target.Nodes.Count > 3 Then
                    For Each param As Node In target.Nodes(2).Nodes
                        If param.Token.Type = TokenType.COMMA Then Continue For
                        Dim variable As Node = param
                        While variable.Nodes.Count = 1 AndAlso variable.Token.Type <> TokenType.Variable
                            variable = variable.Nodes(0)
                        End While
                        If variable.Token.Type <> TokenType.Variable Then
                            Return Fail(tree, "The parameters of function '" & name & "' must be variables.", [Error].ErrorEnum.Function_Declaration_Variables)
                        End If
                        variables(variable.Nodes(0).Token.Text) = Nothing
                    Next
                End If

                Dim existing As FunctionBase = Nothing
                If context.Functions.TryGetValue(name, existing) AndAlso Not TypeOf existing Is [Function].Custom Then
                    Return Fail(tree, "Function '" & name & "' can not be overwritten.", [Error].ErrorEnum.Cannot_Overwrite_Functions)
                End If
                context.Functions(name) = New [Function].Custom(name, Me.Nodes(2), variables, variables.Count, variables.Count)
                Return Nothing
        End Select

        Return Fail(tree, "Only a variable or a function can be assigned.", [Error].ErrorEnum.Assign_Function_or_Variable)
    End Function

    Private Function EvalEqualityExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim i As Integer
        Dim value As Object = GetValue(tree, 0, i)
        While i < Me.Nodes.Count
            Dim op As Integer = Me.Nodes(i).Token.Type
            Dim right As Object = GetValue(tree, i + 1, i)
            Dim equal As Boolean
            Try
                If value Is Nothing OrElse right Is Nothing Then
                    equal = value Is Nothing AndAlso right Is Nothing
                ElseIf IsNumber(value) AndAlso IsNumber(right) Then
                    equal = CBool(value = right)
                Else
                    equal = Object.Equals(value, right) OrElse String.Equals(CStr(value), CStr(right))
                End If
            Catch ex As Exception
                Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
            End Try
            value = If(op = TokenType.EQUAL, equal, Not equal)
        End While
        Return value
    End Function

    Private Function EvalLogicalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' && binds closer than ||: a || b && c is a || (b && c).
        If Me.Nodes.Count = 1 Then Return Me.Nodes(0).Evaluate(tree)
        Dim i As Integer
        Dim anyTrue As Boolean = False
        Dim current As Boolean
        Try
            current = CBool(GetValue(tree, 0, i))
            While i < Me.Nodes.Count
                Dim op As Integer = Me.Nodes(i).Token.Type
                Dim right As Boolean = CBool(GetValue(tree, i + 1, i))
                If op = TokenType.AMPAMP Then
                    current = current AndAlso right
                Else
                    anyTrue = anyTrue OrElse current
                    current = right
                End If
            End While
        Catch ex As Exception
            Return Fail(tree, ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
        End Try
        Return anyTrue OrElse current
    End Function

    Private Function EvalParams(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Dim values As New List(Of Object)
        For Each n As Node In Me.Nodes
            If n.Token.Type <> TokenType.COMMA Then values.Add(n.Evaluate(tree))
        Next
        Return values.ToArray()
    End Function

    Private Function EvalArray(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        ' { params } gives the array of their values.
        If Me.Nodes.Count > 2 Then Return Me.Nodes(1).Evaluate(tree)
        Return New Object() {}
    End Function

    ''' <summary>
    ''' Records an error on the tree (the root found from this node when none is given) and gives Nothing.
    ''' </summary>
    Protected Friend Function Fail(ByVal tree As Tree, ByVal message As String, ByVal code As [Error].ErrorEnum) As Object
        If tree Is Nothing Then tree = TryCast(FindRoot(Me), Tree)
        If tree Is Nothing Then Throw New InvalidOperationException(message)
        If tree.Errors Is Nothing Then tree.Errors = New Errors()
        tree.Errors.Add(New [Error](message, code, Me))
        Return Nothing
    End Function

    Private Shared Function VariableScope(ByVal context As Context) As Variables
        If context.Scope IsNot Nothing Then Return context.Scope
        If context.Globals Is Nothing Then context.Globals = New Variables()
        Return context.Globals
    End Function

    Private Shared Function IsNumber(ByVal value As Object) As Boolean
        Select Case Type.GetTypeCode(If(value Is Nothing, Nothing, value.GetType()))
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, _
                 TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                Return True
        End Select
        Return False
    End Function
#End Region
End Class
#End Region

#Region "Tree"
<Serializable(), LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Partial Public Class Tree
    Inherits Node
#Region "Members"
    Private m_errors As Errors
    Private m_skipped As List(Of Token)
#End Region

#Region "Initialization"
    Protected Sub New(ByVal token As Token, ByVal text As String)
        MyBase.New(token, text)
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(Tree))
    End Sub
#End Region

#Region "Properties"
    Public Property Errors() As Errors
        Get
            Return m_errors
        End Get
        Set(ByVal value As Errors)
            m_errors = value
        End Set
    End Property

    Public Property Skipped() As List(Of Token)
        Get
            Return m_skipped
        End Get
        Set(ByVal value As List(Of Token))
            m_skipped = value
        End Set
    End Property
#End Region

#Region "Methods"
    Public Function Dump() As String
        Dim source As New System.Text.StringBuilder()
        For Each node As Node In Me.Nodes
            Dump(source, node, 0)
        Next
        Return source.ToString()
    End Function

    Private Sub Dump(ByVal source As System.Text.StringBuilder, ByVal node As Node, ByVal depth As Integer)
        source.Append(New String(" "c, depth * 2)).Append(node.Text)
        If node.Nodes.Count = 0 AndAlso node.Token IsNot Nothing AndAlso node.Token.Text IsNot Nothing Then
            source.Append(" '").Append(node.Token.Text).Append("'")
        End If
        source.AppendLine()
        For Each child As Node In node.Nodes
            Dump(source, child, depth + 1)
        Next
    End Sub
#End Region
End Class
#End Region
#End Region

#Region "TreeEvaluator"
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class TreeEvaluator
    Inherits Tree

    ''' <summary>
    ''' Calls of user functions nest no deeper than this; a deeper call is a Stack_Overflow error.
    ''' </summary>
    Private Const MaxStackSize As Integer = 64

    ''' <summary>
    ''' Names of the functions being called, innermost on top.
    ''' </summary>
    Private m_calls As New Stack(Of String)

    Public Sub New()
        Me.New(Nothing)
    End Sub

    Public Sub New(ByVal context As Context)
        MyBase.New(Nothing, Nothing)
        Me.Context = context
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(TreeEvaluator))
    End Sub

    ''' <summary>
    ''' The arguments of the user functions being called, under the function's name.
    ''' </summary>
    Public ReadOnly Property Parameters As New Dictionary(Of String, Object)

    ''' <summary>
    ''' The names of the functions being called, innermost first.
    ''' </summary>
    Friend ReadOnly Property Calls As Stack(Of String)
        Get
            Return m_calls
        End Get
    End Property

    Public Overrides Function Create(ByVal token As Token, ByVal text As String) As Node
        Return New TreeEvaluator() With {.Token = token, .Text = text}
    End Function

    ''' <summary>
    ''' Evaluates the tree, or the node given as the first parameter within this tree.
    ''' Further parameters are pairs of a variable name and its value.
    ''' </summary>
    Public Overloads Function Evaluate(ByVal ParamArray Paramlist() As Object) As Object
        If Paramlist IsNot Nothing AndAlso Paramlist.Length > 0 AndAlso TypeOf Paramlist(0) Is Node Then
            Return DirectCast(Paramlist(0), Node).Evaluate(Me, Paramlist.Skip(1).ToArray())
        End If

        If Me.Errors Is Nothing Then Me.Errors = New Errors()
        ' A tree that holds errors is not evaluated.
        If Me.Errors.Count > 0 Then Return Nothing

        Dim result As Object = MyBase.Evaluate(Me, Paramlist)
        If Me.Errors.Count > 0 Then Return Nothing
        Return result
    End Function

    ''' <summary>
    ''' Calls the function of the context named name with args; errors are recorded against node.
    ''' </summary>
    Friend Function Invoke(ByVal name As String, ByVal args() As Object, Optional ByVal node As Node = Nothing) As Object
        If node Is Nothing Then node = Me
        Dim context As Context = Me.Context
        If context Is Nothing OrElse context.Functions Is Nothing Then
            Return node.Fail(Me, "No context is defined for the evaluation.", [Error].ErrorEnum.No_Context_Defined)
        End If

        Dim fn As FunctionBase = Nothing
        If Not context.Functions.TryGetValue(name, fn) Then
            Return node.Fail(Me, "Function '" & name & "' is not defined.", [Error].ErrorEnum.Fuction_Not_Defined)
        End If
        If args.Length < fn.MinParameters Then
            Return node.Fail(Me, "Function '" & name & "' needs at least " & fn.MinParameters & " parameters.", [Error].ErrorEnum.Min_Function_Parameters)
        End If
        If fn.MaxParameters >= 0 AndAlso args.Length > fn.MaxParameters Then
            Return node.Fail(Me, "Function '" & name & "' takes at most " & fn.MaxParameters & " parameters.", [Error].ErrorEnum.Max_Function_Parameters)
        End If

        If TypeOf fn Is [Function].Custom Then
            If context.StackSize >= MaxStackSize Then
                Return node.Fail(Me, "Function '" & name & "' calls itself too deeply.", [Error].ErrorEnum.Stack_Overflow)
            End If

            ' The function's variables take the arguments, in the order they were declared.
            Dim scope As New Variables()
            Dim index As Integer = 0
            For Each variable As String In fn.Arguments.Keys
                scope(variable) = args(index)
                index += 1
            Next
            scope.LoadParent(context.Scope)

            Dim saved As Object = Nothing
            Dim hadSaved As Boolean = Me.Parameters.TryGetValue(name, saved)
            Me.Parameters.Remove(name)
            context.PushScope(scope)
            m_calls.Push(name)
            Try
                Return fn.Evaluate(args, Me)
            Finally
                m_calls.Pop()
                context.PopScope()
                Me.Parameters.Remove(name)
                If hadSaved Then Me.Parameters(name) = saved
            End Try
        End If

        m_calls.Push(name)
        Try
            Return fn.Evaluate(args, Me)
        Catch ex As Exception
            While TypeOf ex Is Reflection.TargetInvocationException AndAlso ex.InnerException IsNot Nothing
                ex = ex.InnerException
            End While
            Return node.Fail(Me, "Function '" & name & "': " & ex.Message, [Error].ErrorEnum.Invalid_Evaluation_Expression)
        Finally
            m_calls.Pop()
        End Try
    End Function
End Class
#End Region

End Namespace

#End Region
