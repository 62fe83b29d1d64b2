Namespace ExprEvalEngine.Parse

    ''' <summary>
    '''   Provides a List implementation of Error class.
    ''' </summary>
    <Serializable()>
    Public Class Errors
        Inherits List(Of [Error])

        ''' <summary>
        '''   Initializes a new instance of the Errors class.
        ''' </summary>
        Public Sub New()
            ' List keeps insertion order, so errors read back in the order they were added.
            MyBase.New()
        End Sub

    End Class

End Namespace
