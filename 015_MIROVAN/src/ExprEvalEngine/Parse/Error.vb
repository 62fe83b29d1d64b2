Namespace ExprEvalEngine.Parse

    ''' <summary>
    ''' Errors holds instances of this class and is itself serializable, so this class must stay
    ''' serializable too.
    ''' </summary>
    <Serializable()>
    Public Class [Error]

        ''' <summary>
        '''   Defines parsing and argument error types.
        ''' </summary>
        Public Enum ErrorEnum

            ''' <summary>
            ''' The values are explicit and serialized data stores the number. New members should be
            ''' appended rather than renumbered.
            ''' </summary>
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

        ''' <summary>
        '''   Text associated with the error.
        ''' </summary>
        ''' 
        Private _Message As String

        ''' <summary>
        '''   Error type.
        ''' </summary>
        ''' 
        Private _Code As ErrorEnum

        ''' <summary>
        '''   Line number where the error occurred.
        ''' </summary>
        ''' 
        Private _Line As Integer

        ''' <summary>
        '''   Column number where the error occurred.
        ''' </summary>
        ''' 
        Private _Column As Integer

        ''' <summary>
        '''   Stream offset where the error occurred.
        ''' </summary>
        ''' 
        Private _Position As Integer

        ''' <summary>
        '''   Error length in the stream.
        ''' </summary>
        ''' 
        Private _Length As Integer

        ''' <summary>
        '''   Initializes a new instance of the Error class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        '''   Initializes a new instance of the Error class.
        ''' </summary>
        ''' 
        ''' <param name="message">
        '''   The error message.
        ''' </param>
        ''' 
        ''' <param name="code">
        '''   The error type.
        ''' </param>
        ''' 
        Public Sub New(message As String, code As ErrorEnum)
            ' This overload sets no position, so Line, Column, Position and Length stay 0.
            Me._Message = message
            Me._Code = code
        End Sub

        ''' <summary>
        '''   Initializes a new instance of the Error class.
        ''' </summary>
        ''' 
        ''' <param name="message">
        '''   The error message.
        ''' </param>
        ''' 
        ''' <param name="code">
        '''   The error type.
        ''' </param>
        ''' 
        ''' <param name="node">
        '''   The node where the error was found.
        ''' </param>
        ''' 
        Public Sub New(message As String, code As ErrorEnum, node As Node)
            Me._Message = message
            Me._Code = code
            ' Without a node or its token, Position and Length stay 0. Line and Column are never
            ' set by this overload.
            If node IsNot Nothing AndAlso node.Token IsNot Nothing Then
                ' This is the token's EndPos minus StartPos. For example, a token from 4 to 9
                ' gives 5.
                Me._Length = node.Token.Length
                Me._Position = node.Token.StartPos
            End If
        End Sub

        ''' <summary>
        '''   Initializes a new instance of the Error class.
        ''' </summary>
        ''' 
        ''' <param name="message">
        '''   The error message.
        ''' </param>
        ''' 
        ''' <param name="code">
        '''   The error type.
        ''' </param>
        ''' 
        Public Sub New(message As String, code As ErrorEnum, line As Integer, column As Integer, _
                       position As Integer, length As Integer)
            ' This is the only constructor that records Line and Column.
            Me._Message = message
            Me._Code = code
            Me._Line = line
            Me._Column = column
            Me._Position = position
            Me._Length = length
        End Sub

        ''' <summary>
        '''   Gets the error type.
        ''' </summary>
        ''' 
        Public ReadOnly Property Code() As ErrorEnum
            Get
                Return Me._Code
            End Get
        End Property

        ''' <summary>
        '''   Gets the line number where the token was found.
        ''' </summary>
        ''' 
        Public ReadOnly Property Line() As Integer
            Get
                Return Me._Line
            End Get
        End Property

        ''' <summary>
        '''   Gets the column number where the token was found.
        ''' </summary>
        ''' 
        Public ReadOnly Property Column() As Integer
            Get
                Return Me._Column
            End Get
        End Property

        ''' <summary>
        '''   Gets the stream offset where the error was found.
        ''' </summary>
        ''' 
        Public ReadOnly Property Position() As Integer
            Get
                Return Me._Position
            End Get
        End Property

        ''' <summary>
        '''   Gets the length of the token in the stream.
        ''' </summary>
        ''' 
        Public ReadOnly Property Length() As Integer
            Get
                Return Me._Length
            End Get
        End Property

        ''' <summary>
        '''   Gets the error message.
        ''' </summary>
        ''' 
        Public ReadOnly Property Message() As String
            Get
                Return Me._Message
            End Get
        End Property

    End Class

End Namespace
