' Evaluates infix expressions written as text and returns the result as an Object. ParseState
' splits the text into numbers, names, quoted strings and operators. ParseExpression feeds these
' tokens into an operand stack and an operator stack and applies the operators by precedence, as
' in the shunting-yard method. Each name is resolved by the single EvaluationContext: first
' through the GetVariable event, then by reflection on the evaluator itself and last on
' ExtraFunctions. The context stores the name under resolution, so that state is shared by every
' evaluation on one instance.
Option Explicit On


Imports System.Text
Imports System.Reflection
Imports System.Math

Namespace MIROVAN.UtilityLibrary

''' <summary>
''' Class to parse and evaluate generic math expressions given in a form similar to Excel strings
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Partial Public Class ExpressionEvaluator

    ''' <summary>
    ''' Subscribers receive the name and assign value through ByRef. All handlers share that one
    ''' variable, so the last one to assign wins. Leaving it Nothing passes the name on to the
    ''' reflection lookup.
    ''' </summary>
    Public Event GetVariable(ByVal name As String, ByRef value As Object)
    Private mContext As EvaluationContext
    ''' <summary>
    ''' Object searched last for a member named in an expression, after the event and the
    ''' evaluator's own members.
    ''' </summary>
    Private mExtra As Object

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(ExpressionEvaluator))
    End Sub

    Public Sub New()
        Me.mContext = New EvaluationContext(Me)
    End Sub

    <System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class ParserException
        Inherits System.Exception

        Shared Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(ParserException))
        End Sub

        ''' <summary>
        ''' Friend, so only this assembly raises it. Syntax errors from ParseState.Fail and type
        ''' mismatches in EvaluateDouble and EvaluateString both arrive as this type.
        ''' </summary>
        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' Number literals are pushed as Double, so "2*3" passes. A comparison yields Boolean and a
    ''' member returning Integer yields Integer, and both end in ParserException carrying the
    ''' value's text. An empty expression gives Nothing, and e.ToString() then raises
    ''' NullReferenceException instead.
    ''' </summary>
    Public Function EvaluateDouble(ByVal expression As String) As Double
        Dim e As Object = Me.Evaluate(expression)
        If TypeOf e Is System.Double Then
            Return CDbl(e)
        Else
            Throw New ParserException(e.ToString())
        End If
    End Function

    Public Function Evaluate(ByVal expression As String) As Object
        Dim p As Object = Nothing
        ParseExpression(expression, p)
        Return p
    End Function

    ''' <summary>
    ''' Only quoted strings, &amp; results and members returning String pass: "x" &amp; 5 gives "x5"
    ''' and passes, while "1+2" gives a Double and throws.
    ''' </summary>
    Public Function EvaluateString(ByVal expression As String) As String
        Dim e As Object = Me.Evaluate(expression)
        If TypeOf e Is System.String Then
            Return CStr(e)
        Else
            Throw New ParserException(e.ToString())
        End If
    End Function

    ' Operator precedence parser: * and / bind tighter than + and -, & comes next and comparisons bind loosest
    Private Sub ParseExpression(ByVal expression As String, ByRef v As Object)
        Dim lex As New ParseState(Me.mContext, expression)
        Dim operands As Stack = New Stack()
        Dim operators As Stack = New Stack()
        ' True where an operand may come next: at the start and after a binary operator. A '-' or
        ' '!' seen then is unary. A number, name or string seen while it is False fails, as in "1
        ' 2".
        Dim expectOperand As Boolean = True

        ' '(' and every unlisted token get 0, so the precedence loop never pops '('. It acts as a
        ' barrier until its ')' arrives.
        Dim precedence As Func(Of String, Integer) =
            Function(op As String) As Integer
                Select Case op
                    Case "=", "<>", "!=", "<", ">", "<=", ">="
                        Return 1
                    Case "&"
                        Return 2
                    Case "+", "-"
                        Return 3
                    Case "*", "/"
                        Return 4
                    Case "neg", "!"
                        Return 5
                End Select
                Return 0
            End Function

        ' Pops one operator and one or two operands and pushes the result. The right operand is
        ' popped first because it went on the stack last: for "8-3", w1 is 3 and w is 8.
        ' Arithmetic on Object goes through Visual Basic late binding.
        Dim apply As Action =
            Sub()
                Dim op As String = CStr(operators.Pop())
                If operands.Count < 1 Then lex.Fail("Operand expected after " & op)
                Dim w1 As Object = operands.Pop()
                If op = "neg" Then
                    operands.Push(-w1)
                    Return
                ElseIf op = "!" Then
                    operands.Push(Not CBool(w1))
                    Return
                End If
                ' A trailing binary operator ends here: in "1+", the + pops 1 as w1 and then finds
                ' the stack empty.
                If operands.Count < 1 Then lex.Fail("Operand expected before " & op)
                Dim w As Object = operands.Pop()
                Select Case op
                    Case "+"
                        operands.Push(w + w1)
                    Case "-"
                        operands.Push(w - w1)
                    Case "*"
                        operands.Push(w * w1)
                    Case "/"
                        operands.Push(w / w1)
                    Case "&"
                        ' The operands are joined as text: "a" & "b" gives "ab", and 1 & 2
                        ' gives "12".
                        operands.Push(w & w1)
                    Case "="
                        ' Object.Equals compares type as well as value. Two number literals
                        ' compare as Doubles, but "2" = 2 is False because a String never equals a
                        ' Double.
                        operands.Push(Equals(w, w1))
                    Case "<>", "!="
                        operands.Push(Not Equals(w, w1))
                    Case ">"
                        ' Relational operators turn both sides into text and parse it with the
                        ' current culture. Non-numeric text raises FormatException, and a Nothing
                        ' operand raises NullReferenceException; number tokens, by contrast, are
                        ' parsed with the invariant culture.
                        operands.Push(System.Double.Parse(w.ToString()) > System.Double.Parse(w1.ToString()))
                    Case ">="
                        operands.Push(System.Double.Parse(w.ToString()) >= System.Double.Parse(w1.ToString()))
                    Case "<"
                        operands.Push(System.Double.Parse(w.ToString()) < System.Double.Parse(w1.ToString()))
                    Case "<="
                        operands.Push(System.Double.Parse(w.ToString()) <= System.Double.Parse(w1.ToString()))
                    Case Else
                        lex.Fail("Unsupported operator " & op)
                End Select
            End Sub

        ' Reset must come first because it loads the length of the text; before it, MoveNext sees
        ' a length of 0 and ends at once.
        lex.Reset()
        v = Nothing
        While lex.MoveNext()
            Select Case lex.Type
                Case TokenType.Number, TokenType.Name, TokenType.[String]
                    If Not expectOperand Then lex.Fail("Operator expected before " & lex.Value.ToString())
                    If lex.Type = TokenType.Number Then
                        Dim number As Double
                        ' The tokenizer accepts any run of digits and dots, so "1.2.3" arrives as
                        ' one token and fails here. The invariant culture makes '.' the decimal
                        ' point whatever the machine's culture.
                        If Not System.Double.TryParse(lex.Value.ToString(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
                            lex.Fail("Invalid number " & lex.Value.ToString())
                        End If
                        operands.Push(number)
                    ElseIf lex.Type = TokenType.Name Then
                        ' A name that cannot be resolved pushes Nothing rather than failing, so
                        ' any error appears later, in the operator that uses it.
                        operands.Push(Me.mContext.ResolveName(lex.Value.ToString()))
                    Else
                        operands.Push(Me.mContext.ResolveString(lex.Value.ToString()))
                    End If
                    expectOperand = False
                Case TokenType.[Operator]
                    Dim op As String = lex.Value.ToString()
                    If op = "(" Then
                        operators.Push(op)
                    ElseIf op = ")" Then
                        ' Applies everything stacked since the matching '('. expectOperand is left
                        ' unchanged, so an operator is expected after "(1+2)".
                        While operators.Count > 0 AndAlso Not "(".Equals(operators.Peek())
                            apply()
                        End While
                        If operators.Count = 0 Then lex.Fail("Parser error. Missing (")
                        operators.Pop()
                    ElseIf precedence(op) = 0 Then
                        lex.Fail("Unsupported operator " & op)
                    ElseIf expectOperand Then
                        ' Unary operators
                        If op = "-" Then
                            ' Unary minus is stacked as "neg" with precedence 5, above *, so
                            ' "-2*3" negates 2 before the product and gives -6. expectOperand
                            ' stays True, so "--3" nests to 3.
                            operators.Push("neg")
                        ElseIf op = "!" Then
                            operators.Push(op)
                        Else
                            lex.Fail("Operand expected before " & op)
                        End If
                    Else
                        ' Using >= applies equal-precedence operators first, which makes them
                        ' left-associative: in "8-3-2", the second - applies 8-3 before it is
                        ' pushed, giving 3 rather than 7. In "1+2*3", * outranks +, so it is
                        ' pushed, and the final loop applies * (6) and then + (7).
                        While operators.Count > 0 AndAlso precedence(CStr(operators.Peek())) >= precedence(op)
                            apply()
                        End While
                        operators.Push(op)
                        expectOperand = True
                    End If
            End Select
        End While

        While operators.Count > 0
            If "(".Equals(operators.Peek()) Then lex.Fail("Parser error. Missing )")
            apply()
        End While
        If operands.Count > 1 Then lex.Fail("Parser error. Most likely a problem with the syntax")
        ' With no operands, as for "" or "()", v keeps the Nothing set before the loop.
        If operands.Count = 1 Then v = operands.Pop()
    End Sub

    ''' <summary>
    ''' Resolves names for the parser and remembers the last name asked for. mEvaluator holds the
    ''' owning evaluator as Object and is cast back when needed.
    ''' </summary>
    <System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Private Class EvaluationContext

        Private mEvaluator As Object
        Private mValue As Object
        Private mName As Object

        Shared Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(EvaluationContext))
        End Sub

        Public Sub New(ByVal e As ExpressionEvaluator)
            Me.mEvaluator = e
        End Sub
        ''' <summary>
        ''' Reads the member named by CurrentName on s and passes no arguments, so only properties
        ''' and parameterless methods resolve, matched case-sensitively. A missing member, or a
        ''' method that needs arguments, raises MissingMemberException or its subclass
        ''' MissingMethodException, and both become Nothing. Exceptions thrown inside the member
        ''' itself are not caught.
        ''' </summary>
        Friend Function GetMemberValue(ByVal s As Object, ByVal f As [Operator]) As Object
            Try
                ' Would be easy to add indexing syntax e.g Name[index].Substring[5]
                Return s.GetType().InvokeMember(CStr(Me.CurrentName()), BindingFlags.InvokeMethod Or BindingFlags.GetProperty, Type.DefaultBinder, s, Nothing)
            Catch ex As MissingMemberException
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns the name stored by the latest ResolveName, so GetMemberValue must only run after
        ''' ResolveName has set it.
        ''' </summary>
        Private Function CurrentName() As Object
            Return Me.mName
        End Function

        ''' <summary>
        ''' Lookup order: the GetVariable handlers first, then members of the evaluator itself,
        ''' which lets a derived class add functions, then ExtraFunctions. Each later step runs only
        ''' while the value is still Nothing, so a member that returns Nothing is passed over.
        ''' </summary>
        Public Function ResolveName(ByVal name As String) As Object
            Me.mName = name
            Dim evaluator As ExpressionEvaluator = DirectCast(Me.mEvaluator, ExpressionEvaluator)
            If evaluator Is Nothing Then
                Return Nothing
            End If

            Dim v As Object = Nothing
            ' GetVariableEvent is the delegate field Visual Basic generates for the GetVariable
            ' event. It is Nothing when no handler is attached.
            Dim handler As GetVariableEventHandler = evaluator.GetVariableEvent
            If handler IsNot Nothing Then
                handler.Invoke(name, v)
            End If

            If v Is Nothing Then
                ' Lookup method in derived class, else call extra methods (if any)
                v = Me.GetMemberValue(evaluator, Nothing)

                If v Is Nothing AndAlso evaluator.ExtraFunctions IsNot Nothing Then
                    v = Me.GetMemberValue(evaluator.ExtraFunctions, Nothing)
                End If

            End If
            Me.mValue = v
            Return v
        End Function

        ''' <summary>
        ''' ParseState has already removed the quotes and collapsed doubled quotes, so the text is
        ''' used as it is.
        ''' </summary>
        Public Function ResolveString(ByVal s As String) As String
            Return s
        End Function

    End Class
#Region "EvaluateWithLex - Not Documented"

    ''' <summary>
    ''' Scans the expression one token at a time. After Reset, each MoveNext skips whitespace and
    ''' reads one token into Type and Value, where Value is a StringBuilder holding the token text.
    ''' </summary>
    <System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Private Class ParseState
        Private mContext As Object
        Private mTokenStart As Integer
        Private mLength As Integer
        Private mChar As Char
        Private mToken As Object
        Private mPosition As Integer
        Private mState As TokenType
        Private mBuffer As System.Text.StringBuilder
        Private mExpression As String

        Shared Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(ParseState))
        End Sub

        Public Property Position() As Integer
            Get
                Return Me.mPosition
            End Get
            Set(ByVal newValue As Integer)
                Me.mPosition = newValue
            End Set
        End Property

        Public Property Type() As TokenType
            Get
                Return Me.mState
            End Get
            Set(ByVal newValue As TokenType)
                Me.mState = newValue
            End Set
        End Property

        Public Property Value() As StringBuilder
            Get
                Return Me.mBuffer
            End Get
            Set(ByVal newValue As StringBuilder)
                Me.mBuffer = newValue
            End Set
        End Property

        Public Sub New(ByVal e As EvaluationContext, ByVal s As String)
            ' Nothing becomes "", so a null expression evaluates to Nothing instead of failing.
            Me.mExpression = If(s, "")
            Me.mContext = e
        End Sub
        Public Sub Reset()
            Me.mPosition = 0
            Me.mTokenStart = 0
            Me.mLength = Me.mExpression.Length
            If Me.mLength > 0 Then
                Me.mChar = Me.mExpression.Chars(0)
            Else
                Me.mChar = ControlChars.NullChar
            End If
            Me.Type = TokenType.Start
            Me.mToken = Nothing
            Me.Value = New StringBuilder()
        End Sub

        Public Function MoveNext() As Boolean
            While Me.mPosition < Me.mLength AndAlso Char.IsWhiteSpace(Me.mExpression.Chars(Me.mPosition))
                Me.mPosition += 1
            End While
            If Me.mPosition < Me.mLength Then
                Me.ReadToken()
                Return True
            End If
            Return False
        End Function

        Public Sub ReadToken()
            Me.mTokenStart = Me.mPosition
            Me.mBuffer = New StringBuilder()
            Me.mChar = Me.mExpression.Chars(Me.mPosition)
            ' A leading '.' counts as a number, so ".5" reads as 0.5.
            If Char.IsDigit(Me.mChar) OrElse Me.mChar = "."c Then
                While Me.mPosition < Me.mLength AndAlso (Char.IsDigit(Me.mExpression.Chars(Me.mPosition)) OrElse Me.mExpression.Chars(Me.mPosition) = "."c)
                    Me.mBuffer.Append(Me.mExpression.Chars(Me.mPosition))
                    Me.mPosition += 1
                End While
                Me.SetToken(TokenType.Number, Me.mBuffer.ToString(), Me.mBuffer)
            ElseIf Char.IsLetter(Me.mChar) Then
                ' First character of a name must be a letter
                While Me.mPosition < Me.mLength AndAlso Char.IsLetterOrDigit(Me.mExpression.Chars(Me.mPosition))
                    Me.mBuffer.Append(Me.mExpression.Chars(Me.mPosition))
                    Me.mPosition += 1
                End While
                Me.SetToken(TokenType.Name, Me.mBuffer.ToString(), Me.mBuffer)
            ElseIf Me.mChar = """"c Then
                ' A doubled quote inside a string stands for one quote, so "say ""hi""" yields say
                ' "hi". Reaching the end without a closing quote fails.
                Me.mPosition += 1
                Do
                    If Me.mPosition >= Me.mLength Then
                        Me.Fail("Parser error. Missing closing quote")
                    End If
                    Dim ch As Char = Me.mExpression.Chars(Me.mPosition)
                    Me.mPosition += 1
                    If ch = """"c Then
                        If Me.mPosition < Me.mLength AndAlso Me.mExpression.Chars(Me.mPosition) = """"c Then
                            Me.mPosition += 1
                        Else
                            Exit Do
                        End If
                    End If
                    Me.mBuffer.Append(ch)
                Loop
                Me.SetToken(TokenType.[String], Me.mBuffer.ToString(), Me.mBuffer)
            ElseIf "<>=+-*/\^%&|~!()[]".IndexOf(Me.mChar) >= 0 Then
                Me.mBuffer.Append(Me.mChar)
                Me.mPosition += 1
                If Me.mPosition < Me.mLength Then
                    ' Only <=, >=, <> and != are joined into two-character tokens. "==" becomes
                    ' two "=" tokens, and the second fails because an operand was expected.
                    Dim pair As String = Me.mChar & Me.mExpression.Chars(Me.mPosition)
                    If pair = "<=" OrElse pair = ">=" OrElse pair = "<>" OrElse pair = "!=" Then
                        Me.mBuffer.Append(Me.mExpression.Chars(Me.mPosition))
                        Me.mPosition += 1
                    End If
                End If
                Me.SetToken(TokenType.[Operator], Me.mBuffer.ToString(), Me.mBuffer)
            Else
                ' Any other character, such as '_' or '$', stops parsing, so a name like "a_b"
                ' ends after "a" and then fails on '_'.
                Me.Fail("Parser error. Most likely a problem with the syntax")
            End If
        End Sub

        ''' <summary>
        ''' Drops the text already read and resets, so the next token starts at position 0 of the
        ''' remaining text. Before the first token, nothing happens.
        ''' </summary>
        Public Sub Consume()
            If Me.Type = TokenType.Start Then Return
            Me.mExpression = Me.mExpression.Substring(Me.mPosition)
            Me.Reset()
        End Sub
        Public Sub EndCall()

            ' Will be called when an operator terminates a function call
            If Me.Type = TokenType.[Operator] Then
                Me.Consume()
            End If

        End Sub

        ''' <summary>
        ''' With an operator token, either drops the text read so far or retypes the token as a
        ''' Name. With a Name token, it always drops the read text and resets.
        ''' </summary>
        Public Sub Advance(ByVal consumeToken As Boolean)

            ' When the current token is an operator
            If Me.Type = TokenType.[Operator] Then
                If consumeToken Then
                    Me.Consume()
                Else
                    Me.Type = TokenType.Name ' Convert Operator to Name
                End If

            ElseIf Me.Type = TokenType.Name Then
                Me.mExpression = Me.mExpression.Substring(Me.mPosition)
                Me.Reset()
            End If

        End Sub

        ''' <summary>
        ''' Only the message is used; e is not attached as an inner exception.
        ''' </summary>
        Public Sub ThrowError(ByVal s As String, Optional ByVal e As Exception = Nothing)
            Throw New ParserException(s)
        End Sub
        Public Sub Fail(Optional ByVal s As String = Nothing)
            Throw New ParserException(s)
        End Sub
        ''' <summary>
        ''' v goes to mToken and vo becomes Value; name is not used.
        ''' </summary>
        Public Sub SetToken(ByVal f As TokenType, ByVal v As Object, ByVal vo As Object, Optional ByVal name As String = Nothing)
            Me.Type = f
            Me.Value = vo
            Me.mToken = v

        End Sub
    End Class
#End Region

    ' Extra properties - arbitrary

    Public Property ExtraFunctions() As Object
        Get
            ' Any object may be set here. Its public members become names that expressions can
            ' read, consulted only after the GetVariable event and the evaluator's own members.
            Return Me.mExtra
        End Get

        Set(ByVal value As Object)
            Me.mExtra = value
        End Set
    End Property

End Class
End Namespace
