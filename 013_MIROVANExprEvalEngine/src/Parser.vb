Namespace Parse

    ''' <summary>
    ''' The kinds of tokens: the terminals that TokenScanner reads and the nonterminals that the
    ''' nodes of a parse tree stand for (Node.Evaluate chooses its evaluation by them).
    ''' </summary>
    Public Enum TokenType As Integer
        'Nonterminals
        _NONE_ = 0
        _UNDETERMINED_ = 1
        Start = 2
        [Function] = 3
        PrimaryExpression = 4
        ParenthesizedExpression = 5
        RelationalExpression = 6
        ConditionalExpression = 7
        AdditiveExpression = 8
        MultiplicativeExpression = 9
        UnaryExpression = 10
        PowerExpression = 11
        SecondaryExpression = 12
        Literal = 13
        IntegerLiteral = 14
        RealLiteral = 15
        StringLiteral = 16
        Variable = 17
        Assignment = 18
        EqualityExpression = 19
        LogicalExpression = 20
        Params = 21
        Array = 22

        'Terminals
        EOF_ = 30
        WHITESPACE = 31
        BRACKETOPEN = 32
        BRACKETCLOSE = 33
        BRACEOPEN = 34
        BRACECLOSE = 35
        SQUAREOPEN = 36
        SQUARECLOSE = 37
        SEMICOLON = 38
        COMMA = 39
        QUESTIONMARK = 40
        COLON = 41
        ASSIGN = 42
        BOOLEANLITERAL = 43
        NULLLITERAL = 44
        REALNUMBER = 45
        HEXINTEGER = 46
        DECIMALINTEGER = 47
        QUOTEDTEXT = 48
        IDENTIFIER = 49
        PLUS = 50
        MINUS = 51
        ASTERISK = 52
        SLASH = 53
        PERCENT = 54
        POWER = 55
        BANG = 56
        AMPAMP = 57
        PIPEPIPE = 58
        AMP = 59
        EQUAL = 60
        NOTEQUAL = 61
        LESSTHAN = 62
        LESSEQUAL = 63
        GREATERTHAN = 64
        GREATEREQUAL = 65
    End Enum

    ''' <summary>
    ''' Builds the parse tree of an expression from the tokens of a TokenScanner; the tree's nodes
    ''' are made by the tree's own Create, so a TreeEvaluator gets nodes it can evaluate.
    ''' Grammar (lowest precedence first):
    '''   Start          := Statement (';' Statement)* EOF
    '''   Statement      := Conditional (':=' Conditional)?            (Assignment)
    '''   Conditional    := Logical ('?' Conditional ':' Conditional)?
    '''   Logical        := Equality (('&amp;&amp;' | '||') Equality)*
    '''   Equality       := Relational (('=' | '==' | '!=' | '&lt;&gt;') Relational)*
    '''   Relational     := Additive (('&lt;' | '&lt;=' | '&gt;' | '&gt;=') Additive)*
    '''   Additive       := Multiplicative (('+' | '-' | '&amp;') Multiplicative)*
    '''   Multiplicative := Unary (('*' | '/' | '%') Unary)*
    '''   Unary          := ('-' | '+' | '!') Unary | Power
    '''   Power          := Secondary ('^' Unary)?
    '''   Secondary      := Primary ('[' Conditional ']')*
    '''   Primary        := Function | Variable | Literal | '(' Conditional ')' | '{' Params? '}'
    '''   Function       := IDENTIFIER '(' Params? ')'
    '''   Params         := Conditional (',' Conditional)*
    ''' </summary>
    Public Class Parser
        ''' <summary>
        ''' Each call to Parse re-initializes this scanner with new input, so one Parser can parse
        ''' several inputs one after another, but two parses cannot run through it at once.
        ''' </summary>
        Private m_scanner As TokenScanner
        ''' <summary>
        ''' Parse sets this field; NewNode, Expect and ParsePrimary build nodes through it, so they
        ''' work only during a Parse call.
        ''' </summary>
        Private m_tree As Tree

        Public Sub New(ByVal scanner As TokenScanner)
            m_scanner = scanner
        End Sub

        ''' <summary>
        ''' Parses input into tree (emptied first); the syntax errors found are in tree.Errors.
        ''' </summary>
        Public Function Parse(ByVal input As String, ByVal tree As Tree) As Tree
            ' The old nodes are cleared and Errors is replaced, so nothing from an earlier parse
            ' of the same tree carries over. Skipped is copied from the scanner only after the
            ' whole input has been read.
            m_scanner.Initialize(input)
            m_tree = tree
            tree.Nodes.Clear()
            tree.Errors = New Errors()

            ' The tree itself is the parent of the Start node, so the tree is the root of the node
            ' hierarchy.
            ParseStart(tree)
            tree.Skipped = m_scanner.Skipped
            Return tree
        End Function

        Private Function NewNode(ByVal parent As Node, ByVal type As TokenType) As Node
            ' The node's name is the enum member's name, such as "ConditionalExpression". Grow and
            ' Done widen its text range later, as its children are read.
            Dim node As Node = m_tree.Create(m_scanner.GetToken(type), [Enum].GetName(GetType(TokenType), type))
            node.Parent = parent
            parent.Nodes.Add(node)
            Return node
        End Function

        ''' <summary>
        ''' Reads a terminal of one of the types into parent; another token is a syntax error.
        ''' </summary>
        Private Function Expect(ByVal parent As Node, ByVal ParamArray types() As Integer) As Token
            ' The position is taken before Execute moves the scanner, so an error points to where
            ' this read began.
            Dim line As Integer = m_scanner.CurrentLine
            Dim column As Integer = m_scanner.CurrentColumn
            ' Execute returns a token even when its type is not among the wanted types. The token
            ' is still added to the tree, and parsing goes on.
            Dim tok As Token = m_scanner.Execute(types)
            Dim node As Node = m_tree.Create(tok, tok.GetTokenName())
            node.Parent = parent
            parent.Nodes.Add(node)
            Grow(parent, tok)

            ' A wrong token only adds an error; no exception is thrown. For "(1", the closing
            ' Expect finds EOF_ and records "Unexpected end of the expression. Expected
            ' BRACKETCLOSE."
            If Not types.Contains(tok.Type) Then
                Dim expected As String = String.Join(" or ", types.Select(Function(t) [Enum].GetName(GetType(TokenType), t)))
                Dim found As String = If(tok.Type = TokenType.EOF_, "end of the expression", "'" & tok.Text & "'")
                m_tree.Errors.Add(New [Error]("Unexpected " & found & ". Expected " & expected & ".", _
                    [Error].ErrorEnum.Unexpected_Token_Type_Expected, line, column, tok.StartPos, tok.Length))
            End If
            Return tok
        End Function

        Private Function Peek(ByVal ParamArray types() As Integer) As Integer
            ' Nothing is consumed. The token that comes back keeps its own type, so callers
            ' compare the result against the types they want.
            Return m_scanner.ReadAhead(types).Type
        End Function

        Private Shared Sub Grow(ByVal node As Node, ByVal tok As Token)
            ' A node without a token and a zero-length token are both ignored. The first token
            ' with a length sets the node's range, and later tokens go to UpdateRange.
            If node.Token Is Nothing OrElse tok.Length <= 0 Then Exit Sub
            If node.Token.Length <= 0 Then
                node.Token.StartPos = tok.StartPos
                node.Token.EndPos = tok.EndPos
            Else
                node.Token.UpdateRange(tok)
            End If
        End Sub

        Private Sub Done(ByVal node As Node)
            ' Each parse routine ends with Done, so ranges pass from child to parent as each node
            ' is finished. NewNode alone never grows the parent.
            If node.Parent IsNot Nothing Then Grow(node.Parent, node.Token)
        End Sub

        Private Sub ParseStart(ByVal parent As Node)
            Dim node As Node = NewNode(parent, TokenType.Start)
            ParseStatement(node)
            ' A statement is parsed after a ';' only when EOF_ does not follow, so "a:=1;b;" is
            ' accepted with its trailing semicolon.
            While Peek(TokenType.SEMICOLON) = TokenType.SEMICOLON
                Expect(node, TokenType.SEMICOLON)
                If Peek(TokenType.EOF_) <> TokenType.EOF_ Then ParseStatement(node)
            End While
            ' Tokens left over after the last statement show up here. For "1 2", this records
            ' "Unexpected '2'. Expected EOF_."
            Expect(node, TokenType.EOF_)
            Done(node)
        End Sub

        Private Sub ParseStatement(ByVal parent As Node)
            Dim left As Node = ParseConditional(parent)
            ' ParseConditional has already attached left to parent. On ':=' it is moved under a
            ' new Assignment node, which is appended in its place as the parent's last child.
            If Peek(TokenType.ASSIGN) <> TokenType.ASSIGN Then Exit Sub

            ' The expression read becomes the target of an assignment.
            parent.Nodes.Remove(left)
            Dim node As Node = NewNode(parent, TokenType.Assignment)
            left.Parent = node
            node.Nodes.Add(left)
            ' Left was finished under its old parent, so the Assignment node's range is grown from
            ' it by hand. The right side is a single Conditional, so in "a:=b:=c" the second ':='
            ' reaches ParseStart's EOF_ check and is reported there.
            Grow(node, left.Token)
            Expect(node, TokenType.ASSIGN)
            ParseConditional(node)
            Done(node)
        End Sub

        Private Function ParseConditional(ByVal parent As Node) As Node
            ' A ConditionalExpression node is made even when no '?' follows, so every expression
            ' carries the full chain of level nodes down to its Primary.
            Dim node As Node = NewNode(parent, TokenType.ConditionalExpression)
            ParseChain(node, TokenType.LogicalExpression)
            If Peek(TokenType.QUESTIONMARK) = TokenType.QUESTIONMARK Then
                Expect(node, TokenType.QUESTIONMARK)
                ' Both branches are whole Conditionals, so "a?b:c?d:e" nests the second
                ' conditional inside the third child.
                ParseConditional(node)
                Expect(node, TokenType.COLON)
                ParseConditional(node)
            End If
            Done(node)
            Return node
        End Function

        ''' <summary>
        ''' Reads a chain of operands joined by the operators of its level.
        ''' </summary>
        Private Sub ParseChain(ByVal parent As Node, ByVal type As TokenType)
            ' Operands and operators of one level are siblings in the order they were read. For
            ' "1-2-3", one AdditiveExpression holds three operands with two MINUS tokens between
            ' them.
            Dim node As Node = NewNode(parent, type)
            Dim operators() As Integer
            Dim operand As TokenType
            Select Case type
                Case TokenType.LogicalExpression
                    operators = {TokenType.AMPAMP, TokenType.PIPEPIPE} : operand = TokenType.EqualityExpression
                Case TokenType.EqualityExpression
                    operators = {TokenType.EQUAL, TokenType.NOTEQUAL} : operand = TokenType.RelationalExpression
                Case TokenType.RelationalExpression
                    operators = {TokenType.LESSTHAN, TokenType.LESSEQUAL, TokenType.GREATERTHAN, TokenType.GREATEREQUAL} : operand = TokenType.AdditiveExpression
                Case TokenType.AdditiveExpression
                    operators = {TokenType.PLUS, TokenType.MINUS, TokenType.AMP} : operand = TokenType.MultiplicativeExpression
                ' Case Else serves MultiplicativeExpression, and any other type passed here gets
                ' its operators as well.
                Case Else
                    operators = {TokenType.ASTERISK, TokenType.SLASH, TokenType.PERCENT} : operand = TokenType.UnaryExpression
            End Select

            ParseOperand(node, operand)
            ' Peek returns the next token's type whether or not it matches, hence the Contains
            ' test.
            While operators.Contains(Peek(operators))
                Expect(node, operators)
                ParseOperand(node, operand)
            End While
            Done(node)
        End Sub

        Private Sub ParseOperand(ByVal parent As Node, ByVal type As TokenType)
            ' Each chain level descends one step until Unary. A bare "1" therefore yields Logical,
            ' Equality, Relational, Additive and Multiplicative nodes above its UnaryExpression.
            If type = TokenType.UnaryExpression Then
                ParseUnary(parent)
            Else
                ParseChain(parent, type)
            End If
        End Sub

        Private Sub ParseUnary(ByVal parent As Node)
            Dim node As Node = NewNode(parent, TokenType.UnaryExpression)
            Dim signs() As Integer = {TokenType.MINUS, TokenType.PLUS, TokenType.BANG}
            ' Signs stack by recursion, so "--1" or "!!x" nests two UnaryExpression nodes. The
            ' sign is read before ParsePower, so "-2^2" groups as -(2^2).
            If signs.Contains(Peek(signs)) Then
                Expect(node, signs)
                ParseUnary(node)
            Else
                ParsePower(node)
            End If
            Done(node)
        End Sub

        Private Sub ParsePower(ByVal parent As Node)
            Dim node As Node = NewNode(parent, TokenType.PowerExpression)
            ParseSecondary(node)
            If Peek(TokenType.POWER) = TokenType.POWER Then
                Expect(node, TokenType.POWER)
                ' The exponent is parsed as a Unary, which allows "2^-1" and groups "2^3^2" as
                ' 2^(3^2).
                ParseUnary(node)
            End If
            Done(node)
        End Sub

        Private Sub ParseSecondary(ByVal parent As Node)
            Dim node As Node = NewNode(parent, TokenType.SecondaryExpression)
            ParsePrimary(node)
            ' Indexes repeat, so "a[1][2]" puts both bracketed Conditionals under one
            ' SecondaryExpression.
            While Peek(TokenType.SQUAREOPEN) = TokenType.SQUAREOPEN
                Expect(node, TokenType.SQUAREOPEN)
                ParseConditional(node)
                Expect(node, TokenType.SQUARECLOSE)
            End While
            Done(node)
        End Sub

        Private Sub ParsePrimary(ByVal parent As Node)
            Dim node As Node = NewNode(parent, TokenType.PrimaryExpression)
            Dim starts() As Integer = {TokenType.BOOLEANLITERAL, TokenType.NULLLITERAL, TokenType.REALNUMBER, TokenType.HEXINTEGER, _
                TokenType.DECIMALINTEGER, TokenType.QUOTEDTEXT, TokenType.IDENTIFIER, TokenType.BRACKETOPEN, TokenType.BRACEOPEN}

            Select Case Peek(starts)
                Case TokenType.IDENTIFIER
                    ' A name followed by '(' is a function call, else a variable.
                    Dim name As Token = m_scanner.Execute(TokenType.IDENTIFIER)
                    ' One token of lookahead decides the node type: "f(x)" becomes a Function node
                    ' and "f" a Variable node.
                    Dim isCall As Boolean = Peek(TokenType.BRACKETOPEN) = TokenType.BRACKETOPEN
                    Dim inner As Node = NewNode(node, If(isCall, TokenType.Function, TokenType.Variable))
                    Dim nameNode As Node = m_tree.Create(name, name.GetTokenName())
                    nameNode.Parent = inner
                    inner.Nodes.Add(nameNode)
                    Grow(inner, name)
                    If isCall Then
                        Expect(inner, TokenType.BRACKETOPEN)
                        ' Empty parentheses skip Params, so "f()" leaves the Function node with
                        ' only its name, '(' and ')'.
                        If Peek(TokenType.BRACKETCLOSE) <> TokenType.BRACKETCLOSE Then ParseParams(inner)
                        Expect(inner, TokenType.BRACKETCLOSE)
                    End If
                    Done(inner)

                Case TokenType.BRACKETOPEN
                    Dim inner As Node = NewNode(node, TokenType.ParenthesizedExpression)
                    Expect(inner, TokenType.BRACKETOPEN)
                    ParseConditional(inner)
                    Expect(inner, TokenType.BRACKETCLOSE)
                    Done(inner)

                Case TokenType.BRACEOPEN
                    Dim inner As Node = NewNode(node, TokenType.Array)
                    Expect(inner, TokenType.BRACEOPEN)
                    ' As with calls, "{}" gives an Array node without a Params child.
                    If Peek(TokenType.BRACECLOSE) <> TokenType.BRACECLOSE Then ParseParams(inner)
                    Expect(inner, TokenType.BRACECLOSE)
                    Done(inner)

                Case TokenType.BOOLEANLITERAL, TokenType.NULLLITERAL
                    Dim inner As Node = NewNode(node, TokenType.Literal)
                    Expect(inner, TokenType.BOOLEANLITERAL, TokenType.NULLLITERAL)
                    Done(inner)

                Case TokenType.REALNUMBER, TokenType.HEXINTEGER, TokenType.DECIMALINTEGER, TokenType.QUOTEDTEXT
                    Dim inner As Node = NewNode(node, TokenType.Literal)
                    ' Nothing has been consumed since the Select, so this Peek sees the same token
                    ' again.
                    Dim kind As Integer = Peek(starts)
                    ' HEXINTEGER and DECIMALINTEGER both become IntegerLiteral. Boolean and null
                    ' literals above get no such inner node.
                    Dim literal As Node = NewNode(inner, If(kind = TokenType.REALNUMBER, TokenType.RealLiteral, _
                        If(kind = TokenType.QUOTEDTEXT, TokenType.StringLiteral, TokenType.IntegerLiteral)))
                    Expect(literal, kind)
                    Done(literal)
                    Done(inner)

                ' Expect with every start type records the error and adds the token found as a
                ' child of the PrimaryExpression. A leading ')' is reported as "Unexpected ')'."
                ' followed by all nine expected types.
                Case Else
                    ' Records what was found in place of an expression.
                    Expect(node, starts)
            End Select
            Done(node)
        End Sub

        Private Sub ParseParams(ByVal parent As Node)
            ' Params serves both call arguments and array elements. A trailing comma, as in
            ' "f(1,)", sends ParsePrimary to its error case at the ')'.
            Dim node As Node = NewNode(parent, TokenType.Params)
            ParseConditional(node)
            While Peek(TokenType.COMMA) = TokenType.COMMA
                Expect(node, TokenType.COMMA)
                ParseConditional(node)
            End While
            Done(node)
        End Sub
    End Class

End Namespace
