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
    End Sub

    '''   Creates a new instance of the <see cref="T:Error"/> class.
    Public Sub New(ByVal message As String, ByVal code As ErrorEnum, ByVal node As Node)
    End Sub

    '''   Creates a new instance of the <see cref="T:Error"/> class
    Public Sub New(ByVal message As String, ByVal code As ErrorEnum, ByVal line As Integer, _
     ByVal column As Integer, ByVal position As Integer, ByVal length As Integer)
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType([Error]))
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Code() As ErrorEnum
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Line() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Column() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Position() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Length() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return Nothing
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
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(Node))
    End Sub
#End Region

#Region "Properties"
    Public Property Token() As Token
        Get
            Return Nothing
        End Get
        Set(ByVal value As Token)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Parent() As Node
        Get
            Return Nothing
        End Get
        Set(ByVal value As Node)
        End Set
    End Property

    Public Property Text() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Context() As Context
        Get
            Return Nothing
        End Get
        Set(ByVal value As Context)
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property Nodes() As List(Of Node)
        Get
            Return Nothing
        End Get
    End Property
#End Region

#Region "Methods"
    Public Overridable Function Create(ByVal token As Token, ByVal text As String) As Node
        Return Nothing
    End Function

    Protected Function GetValue(ByVal tree As Tree, ByVal index As Integer, ByRef exp As Integer) As Object
        Return Nothing
    End Function

    '''   Internally called to evaluate nodes from the <see cref="T:Tree"/>
    '''   Expects parameterlist to be in the form of parameter1, value1, parameter2, value2...
    Protected Friend Function Evaluate(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalStart(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalFunction(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalPrimaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalParenthesizedExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalRelationalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalConditionalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalAdditiveExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalMultiplicativeExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalUnaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalPowerExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalSecondaryExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalIntegerLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalRealLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalStringLiteral(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function FindRoot(ByVal node As Node) As Node
        Return Nothing
    End Function

    Private Function EvalVariable(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalAssignment(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalEqualityExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalLogicalExpression(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalParams(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
    End Function

    Private Function EvalArray(ByVal tree As Tree, ByVal ParamArray paramlist() As Object) As Object
        Return Nothing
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
    Shared Sub New()
        LicenseManager.Validate(GetType(Tree))
    End Sub
#End Region

#Region "Properties"
    Public Property Errors() As Errors
        Get
            Return Nothing
        End Get
        Set(ByVal value As Errors)
        End Set
    End Property

    Public Property Skipped() As List(Of Token)
        Get
            Return Nothing
        End Get
        Set(ByVal value As List(Of Token))
        End Set
    End Property
#End Region

#Region "Methods"
    Public Function Dump() As String
        Return Nothing
    End Function

    Private Sub Dump(ByVal source As System.Text.StringBuilder, ByVal node As Node, ByVal depth As Integer)
    End Sub
#End Region
End Class
#End Region
#End Region

#Region "TreeEvaluator"
<LicenseProvider(GetType(MIROVAN.ExprEvalEngine.Licensing.ExprEvalLicenseProvider))> _
Public Class TreeEvaluator
    Inherits Tree

    Public Sub New()
    End Sub

    Public Sub New(ByVal context As Context)
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(TreeEvaluator))
    End Sub

    Public Overrides Function Create(ByVal token As Token, ByVal text As String) As Node
        Return Nothing
    End Function

    Public Overloads Function Evaluate(ByVal ParamArray Paramlist() As Object) As Object
        Return Nothing
    End Function
End Class
#End Region

End Namespace

#End Region
