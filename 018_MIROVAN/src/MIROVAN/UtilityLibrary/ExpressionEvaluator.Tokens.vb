Namespace MIROVAN.UtilityLibrary

Partial Public Class ExpressionEvaluator

    ''' <summary>
    ''' The kind of token ParseState has read; Start until the first token.
    ''' </summary>
    Private Enum TokenType
        Start
        Number
        Name
        [String]
        [Operator]
    End Enum

    ''' <summary>
    ''' How EvaluationContext.GetMemberValue reaches a member: ResolveName passes Nothing, a plain
    ''' lookup of the current name.
    ''' </summary>
    Private Enum [Operator]
        None
    End Enum

End Class

End Namespace
