' Evaluates expression strings and returns the result as an object, a double or a string. Each
' Evaluate call builds a fresh Parser tied to this evaluator, keeps it in p and hands it the text.
' The typed entry points are conversions over that one path. Variable values come from handlers of
' the GetVariable event, and ResolveVariable turns a missing value into a ParserException.
Imports System.Math
Imports System.Text


Namespace UtilityLibrary
Partial Public Class ExpressionEvaluator
    ''' <summary>
    ''' Replaced on every Evaluate call, so it refers to the parser of the most recent expression.
    ''' </summary>
    Private p As Parser
    Private _ExtraFunctions As Object

    ''' <summary>
    ''' Value is ByRef so the resolved value flows back to the caller; this sub either sets it or
    ''' throws.
    ''' </summary>
    Private Sub ResolveVariable(s As String, ByRef Value As Object)

        If GetVariableEvent IsNot Nothing Then
            ' The name passed to handlers drops the two-character prefix and the final character:
            ' for a 7-character s, Substring(2, 4) keeps characters 2 through 5. An s shorter than
            ' three characters makes Substring throw ArgumentOutOfRangeException.
            Dim e = New ExpressionEvaluator.GetVariableEventArgs(s.Substring(2, s.Length - 3), Value)
            RaiseEvent GetVariable(Me, e)

            ' Only the "$." prefix makes a missing value an error; with any other prefix, a
            ' Nothing from the handler is stored as the value.
            If (e.Value Is Nothing) AndAlso (s.Substring(0, 2) = "$.") Then
                Throw New ParserException("Unknown variable: " & s)
            Else
                Value = e.Value
                Exit Sub
            End If
        End If

        ' Reached only when no handler is attached to GetVariable.
        Throw New ParserException("Unknown variable: " & s)

    End Sub

    Public Property ExtraFunctions As Object
        Get
            Return _ExtraFunctions
        End Get
        Set(value As Object)
            _ExtraFunctions = value

        End Set
    End Property


    ''' <summary>
    ''' The object result is converted on return: Nothing becomes 0, and a value that cannot convert
    ''' throws InvalidCastException.
    ''' </summary>
    Public Function EvaluateDouble(e As String) As Double
        Return Evaluate(e)
    End Function

    Public Function Evaluate(e As String) As Object
        ' A new Parser per call carries no parse state over from an earlier expression.
        Dim Parser As Parser = New Parser(Me)

		p = Parser

		Return p.Parse(e)

	End Function
	Public Function EvaluateString(e As String) As String
		Dim oRet As Object = Me.Evaluate(e)

		Return CStr(oRet)
	End Function
	Public Event GetVariable As GetVariableEventHandler

    Public Class ParserException
        Inherits Exception
        ''' <summary>
        ''' Friend, so only code in this assembly raises it, while callers outside can still catch
        ''' it.
        ''' </summary>
        Friend Sub New(s As String)
            MyBase.New(s)
        End Sub
    End Class

    Private Class Tokenizer
        Private m_Parser As Object
        Private cp As Integer
        Private look As Integer
        Private Token As Char
        Private tokenValue As Object
        Private m_Position As Integer
        Private kind As TokenType
        Private m_Value As StringBuilder

        Public Property Position As Integer
            Get
                Return 0
            End Get
            Set(value As Integer)
            End Set
        End Property

        Public Property Type As TokenType
            Get
                Return Nothing
            End Get
            Set(value As TokenType)
            End Set
        End Property

        Public Property Value As StringBuilder
            Get
                Return Nothing
            End Get
            Set(value As StringBuilder)
            End Set
        End Property

        Public Sub New(parser As Parser, expression As String)
        End Sub

        Public Sub NextChar()
        End Sub

        Public Function IsAtEnd() As Boolean
            Return True
        End Function

        Public Sub NextToken()
        End Sub

        Public Sub SkipWhitespace()
        End Sub

        Public Sub ReadWord()
        End Sub

        Public Sub ReadQuoted(e As Boolean)
        End Sub

        Public Sub RaiseError(message As String, Optional inner As Exception = Nothing)
        End Sub

        Public Sub RaiseUnexpected(Optional message As String = Nothing)
        End Sub

        Public Sub Expect(c As TokenType, p As Object, s As Object, Optional message As String = Nothing)
        End Sub
    End Class

    Private Class Parser
        Private m_ev As Object
        Private m_Tokenizer As Object
        Private m_Result As Object

        Sub New(ev As ExpressionEvaluator)
            m_ev = ev
        End Sub

        Friend Function ApplyOperation(value As Object, operation As OperationType) As Object
            Return Nothing
        End Function

        Private Function ParseExpression() As Object
            Return Nothing
        End Function

        Public Function Parse(s As String) As Object
            Return Nothing
        End Function

        Public Function Preprocess(s As String) As String
            Return Nothing
        End Function
    End Class

End Class
End Namespace
