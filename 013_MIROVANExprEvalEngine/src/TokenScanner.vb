' Splits a string into tokens on demand, with the caller naming the token types allowed at each
' step. Initialize resets the position and loads the shared regex table on first use. ReadAhead
' finds the next token without moving, passing over whitespace. Execute takes that token and moves
' CurrentPosition past it, counting lines and columns over both the skipped text and the taken
' text. Patterns and DefaultSkipList are shared by every instance.
Imports System.Type
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Public Class TokenScanner
    ''' <summary>
    ''' Token types passed over before every read; each scanner works on its own copy in SkipList.
    ''' </summary>
    Private Shared DefaultSkipList As List(Of Integer)
    ''' <summary>
    ''' Set only after LoadPatterns fills the table, so LoadTokens builds it once.
    ''' </summary>
    Private Shared PatternsLoaded As Boolean
    Private TokenRegent As Token
    Private SkipList As List(Of Integer)

    Public Property Input() As String
    Public Property StartPos() As Integer
    Public Property EndPos() As Integer
    Public Property CurrentLine() As Integer
    Public Property CurrentColumn() As Integer
    ''' <summary>
    ''' Zero-based index of the next character to scan; StartPos and EndPos hold the span of the
    ''' last taken token.
    ''' </summary>
    Public Property CurrentPosition() As Integer
    ''' <summary>
    ''' Collects every skipped token that Execute has passed over since Initialize.
    ''' </summary>
    Public Property Skipped() As List(Of Token)

    Public Shared Property Patterns() As Dictionary(Of Integer, Regex)

    Shared Sub New()
        PatternsLoaded = False
    End Sub
    Public Sub Initialize(ByVal Input As String)
        ' A Nothing input is scanned as empty, so the first read gives EOF_.
        Me.Input = If(Input, "")
        Me.StartPos = 0
        Me.EndPos = 0
        Me.CurrentLine = 1
        Me.CurrentColumn = 1
        Me.CurrentPosition = 0
        Me.Skipped = New List(Of Token)()
        Me.TokenRegent = Nothing
        Me.LoadTokens()
    End Sub
    ''' <summary>
    ''' One pattern for each terminal of Parse.TokenType, anchored where the scan stands.
    ''' </summary>
    Public Shared Sub LoadPatterns()
        Dim list As New Dictionary(Of Integer, Regex)
        ' \G anchors each match at the index handed to Match, so a pattern cannot find a token
        ' further along. The group keeps alternations inside the anchor: "true|false" is tested as
        ' one unit at that spot.
        Dim add = Sub(type As Parse.TokenType, pattern As String) list.Add(type, New Regex("\G(?:" & pattern & ")", RegexOptions.Compiled))
        add(Parse.TokenType.WHITESPACE, "\s+")
        add(Parse.TokenType.BRACKETOPEN, "\(")
        add(Parse.TokenType.BRACKETCLOSE, "\)")
        add(Parse.TokenType.BRACEOPEN, "\{")
        add(Parse.TokenType.BRACECLOSE, "\}")
        add(Parse.TokenType.SQUAREOPEN, "\[")
        add(Parse.TokenType.SQUARECLOSE, "\]")
        add(Parse.TokenType.SEMICOLON, ";")
        add(Parse.TokenType.COMMA, ",")
        add(Parse.TokenType.QUESTIONMARK, "\?")
        add(Parse.TokenType.ASSIGN, ":=")
        ' The lookahead stops COLON from taking the first character of ':=' when only COLON is
        ' asked for.
        add(Parse.TokenType.COLON, ":(?!=)")
        ' The lookahead rejects true, false or null followed by '(', so 'true(' can only scan as
        ' IDENTIFIER.
        add(Parse.TokenType.BOOLEANLITERAL, "(?i:true|false)\b(?!\s*\()")
        add(Parse.TokenType.NULLLITERAL, "(?i:null)\b(?!\s*\()")
        ' Matches 1.5, .5, 1.5e3 and 2e10. '1.' alone is not a real, so its digits scan as
        ' DECIMALINTEGER.
        add(Parse.TokenType.REALNUMBER, "(?:\d+\.\d+|\.\d+)(?:[eE][+-]?\d+)?|\d+[eE][+-]?\d+")
        ' For '0x1F' DECIMALINTEGER matches just '0', so the longer hex match wins when both types
        ' are asked for.
        add(Parse.TokenType.HEXINTEGER, "0[xX][0-9a-fA-F]+")
        add(Parse.TokenType.DECIMALINTEGER, "\d+")
        ' A doubled quote inside stands for one quote, so "a""b" is a single token. Text keeps the
        ' outer quotes and the doubled quote as written.
        add(Parse.TokenType.QUOTEDTEXT, """(?:""""|[^""])*""")
        add(Parse.TokenType.IDENTIFIER, "[A-Za-z_][A-Za-z0-9_]*")
        add(Parse.TokenType.PLUS, "\+")
        add(Parse.TokenType.MINUS, "-")
        add(Parse.TokenType.ASTERISK, "\*")
        add(Parse.TokenType.SLASH, "/")
        add(Parse.TokenType.PERCENT, "%")
        add(Parse.TokenType.POWER, "\^")
        add(Parse.TokenType.BANG, "!(?!=)")
        add(Parse.TokenType.AMPAMP, "&&")
        add(Parse.TokenType.PIPEPIPE, "\|\|")
        add(Parse.TokenType.AMP, "&(?!&)")
        ' Both '=' and '==' scan as EQUAL.
        add(Parse.TokenType.EQUAL, "==?")
        ' The lookahead in LESSTHAN keeps '<' from taking the first character of '<>'.
        add(Parse.TokenType.NOTEQUAL, "!=|<>")
        add(Parse.TokenType.LESSEQUAL, "<=")
        add(Parse.TokenType.GREATEREQUAL, ">=")
        add(Parse.TokenType.LESSTHAN, "<(?![=>])")
        add(Parse.TokenType.GREATERTHAN, ">(?!=)")
        Patterns = list
        DefaultSkipList = New List(Of Integer) From {Parse.TokenType.WHITESPACE}
        PatternsLoaded = True
    End Sub
    Public Sub LoadTokens()
        If Not PatternsLoaded Then LoadPatterns()
        ' The copy lets one instance change its skip list without touching the shared default.
        Me.SkipList = New List(Of Integer)(DefaultSkipList)
    End Sub
    ''' <summary>
    ''' A new token of the type, standing where the scan stands.
    ''' </summary>
    Public Function GetToken(ByVal TokenType As Integer) As Token
        ' EndPos one below StartPos makes the token zero-length.
        Return New Token(Me.CurrentPosition, Me.CurrentPosition - 1) With {.Type = TokenType, .Text = ""}
    End Function
    ''' <summary>
    ''' Reads the next token of one of the types and moves the scan past it.
    ''' </summary>
    Public Function Execute(ByVal ParamArray TokenTypes() As Integer) As Token
        Dim tok As Token = Me.ReadAhead(TokenTypes)
        Me.Skipped.AddRange(tok.Skipped)
        For Each consumed As Token In tok.Skipped.Concat({tok})
            For Each c As Char In consumed.Text
                If c = vbLf Then
                    Me.CurrentLine += 1
                    Me.CurrentColumn = 1
                Else
                    Me.CurrentColumn += 1
                End If
            Next
        Next
        Me.StartPos = tok.StartPos
        Me.EndPos = tok.EndPos
        ' The next scan starts just after the taken token, which also passes over any text skipped
        ' before it.
        Me.CurrentPosition = tok.EndPos + 1
        Me.TokenRegent = Nothing
        Return tok
    End Function
    ''' <summary>
    ''' Looks at the next token without moving the scan: the longest match among the types asked
    ''' for, after the tokens of the skip list. At the end of the input it is an EOF_ token; where
    ''' nothing asked for matches it is one character of type _UNDETERMINED_.
    ''' </summary>
    Public Function ReadAhead(ByVal ParamArray TokenTypes() As Integer) As Token
        ' Works on a local position so that CurrentPosition stays where it is.
        Dim position As Integer = Me.CurrentPosition
        Dim skippedTokens As New List(Of Token)
        Dim tok As Token
        Do
            If position >= Me.Input.Length Then
                tok = New Token(position, position - 1) With {.Type = Parse.TokenType.EOF_, .Text = ""}
                Exit Do
            End If

            tok = Nothing
            ' Asked-for types are tried before skip types, and a later match must be strictly
            ' longer to replace an earlier one. So when 'true' matches both BOOLEANLITERAL and
            ' IDENTIFIER at length 4, the type listed first wins.
            For Each type As Integer In TokenTypes.Concat(Me.SkipList)
                Dim pattern As Regex = Nothing
                ' Types without a pattern, such as EOF_, are passed over.
                If Not Patterns.TryGetValue(type, pattern) Then Continue For
                Dim m As Match = pattern.Match(Me.Input, position)
                ' Zero-length matches are ignored, so every found token moves the scan forward.
                If m.Success AndAlso m.Length > 0 AndAlso (tok Is Nothing OrElse m.Length > tok.Length) Then
                    tok = New Token(position, position + m.Length - 1) With {.Type = type, .Text = m.Value}
                End If
            Next

            If tok Is Nothing Then
                tok = New Token(position, position) With {.Type = Parse.TokenType._UNDETERMINED_, .Text = Me.Input.Substring(position, 1)}
                Exit Do
            End If
            ' The loop stops unless the token is a skip type that was not asked for. Whitespace
            ' asked for by name is returned, not skipped.
            If Not Me.SkipList.Contains(tok.Type) OrElse TokenTypes.Contains(tok.Type) Then Exit Do

            skippedTokens.Add(tok)
            ' After a skipped token, matching starts again right after it.
            position = tok.EndPos + 1
        Loop
        tok.Skipped = skippedTokens
        Me.TokenRegent = tok
        Return tok
    End Function
End Class
