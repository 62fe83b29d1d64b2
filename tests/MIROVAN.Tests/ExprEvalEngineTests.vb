Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse

''' <summary>
''' Drives the expression engine from text to value and checks the error codes it records, with a
''' round-trip check of EncryptionBase.
''' </summary>
Public Class ExprEvalEngineTests
    Inherits LicensedTest

    ''' <summary>
    ''' Parses and evaluates an expression in a fresh context over the default globals and functions.
    ''' </summary>
    Private Shared Function Run(ByVal expression As String, Optional ByRef errors As Errors = Nothing) As Object
        ' Loading the defaults before each run lets expressions call built-ins such as upperCase,
        ' left and sqrt.
        Context.LoadDefaultGlobals()
        Dim scope As New Context()
        scope.Clear()
        Dim tree As New TreeEvaluator(scope)
        ' The parser builds the tree in place, and only afterwards does Evaluate walk it; its
        ' errors are handed back through the ByRef argument.
        Call New Parser(New TokenScanner()).Parse(expression, tree)
        Dim value As Object = tree.Evaluate()
        errors = tree.Errors
        Return value
    End Function

    <Fact>
    Public Sub Evaluate_ParsesAndEvaluatesWithPrecedence()
        Dim errors As Errors = Nothing
        ' VB computes the expected value the same way: 4 ^ 2 = 16, 3 * 16 = 48, 10 / 4 = 2.5, and
        ' 2 + 48 - 2.5 = 47.5.
        Assert.Equal(2 + 3 * 4 ^ 2 - 10 / 4, CDbl(Run("2 + 3 * 4 ^ 2 - 10 / 4", errors)))
        Assert.Empty(errors)
        ' left("hello", 2) gives "he", upperCase makes "HE", and & appends "!".
        Assert.Equal("HE!", CStr(Run("upperCase(left(""hello"", 2)) & ""!""")))
        ' 1 < 2 is true and !(3 == 4) is true, so the && holds and the || with false stays true.
        Assert.True(CBool(Run("1 < 2 && !(3 == 4) || false")))
    End Sub

    <Fact>
    Public Sub Evaluate_UserFunctionCallsItselfThroughItsScope()
        ' Semicolons separate statements, and the last value is the result: fact5(5) recurses down
        ' to n = 1, giving 5 * 4 * 3 * 2 * 1 = 120.
        Assert.Equal(120, CInt(Run("fact5(n) := n <= 1 ? 1 : n * fact5(n - 1); x := 5; fact5(x)")))
    End Sub

    <Fact>
    Public Sub Evaluate_SyntaxErrorIsReportedAndNothingEvaluated()
        Dim errors As Errors = Nothing
        Assert.Null(Run("1 + * 2", errors))
        Assert.Equal([Error].ErrorEnum.Unexpected_Token_Type_Expected, errors.First().Code)
        ' Position 4 is the zero-based offset of "*" in "1 + * 2".
        Assert.Equal(4, errors.First().Position)
    End Sub

    <Theory>
    <InlineData("nosuch(1)", [Error].ErrorEnum.Fuction_Not_Defined)>
    <InlineData("y + 1", [Error].ErrorEnum.Variable_Not_Defined)>
    <InlineData("-""a""", [Error].ErrorEnum.Invalid_Unary_Expression_MINUS)>
    <InlineData("sqrt(x) := x", [Error].ErrorEnum.Cannot_Overwrite_Functions)>
    <InlineData("g2(a) := a; g2(1, 2)", [Error].ErrorEnum.Max_Function_Parameters)>
    <InlineData("h(1) := 2", [Error].ErrorEnum.Function_Declaration_Variables)>
    <InlineData("loop(n) := loop(n + 1); loop(0)", [Error].ErrorEnum.Stack_Overflow)>
    Public Sub Evaluate_ErrorsAreRecordedOnTheTree(ByVal expression As String, ByVal code As [Error].ErrorEnum)
        Dim errors As Errors = Nothing
        Assert.Null(Run(expression, errors))
        Assert.Equal(code, errors.First().Code)
    End Sub

    <Fact>
    Public Sub EncryptionBase_EncryptsAndDecryptsWithAPasswordOfAnyLength()
        Dim secret As String = EncryptionBase.EncryptData("Server=db;Pwd=1", "secret")
        Assert.Equal("Server=db;Pwd=1", EncryptionBase.DecryptData(secret, "secret"))
        Assert.Equal("abc", EncryptionBase.DecryptData(EncryptionBase.EncryptData("abc")))
    End Sub

End Class
