Imports System.Text

Namespace ExprEvalEngine.Parse

    ''' <summary>
    '''   Represents a Root Node in the Tree and it "holds" the tree.
    ''' </summary>
    <Serializable()>
    Public Class Tree
        Inherits Node

        ''' <summary>
        ''' Neither field has an initializer, so Errors and Skipped are Nothing until assigned.
        ''' Check them before use.
        ''' </summary>
        Private _Errors As Errors

        Private _Skipped As List(Of Token)

        ''' <summary>
        '''   Gets or sets the list of parse and/or semantic errors.
        ''' </summary>
        ''' 
        Public Property Errors() As Errors
            Get
                Return Me._Errors
            End Get
            Set(value As Errors)
                Me._Errors = value
            End Set
        End Property

        ''' <summary>
        '''   Gets the list of Skipped tokens from the Scanner process.
        ''' </summary>
        ''' 
        Public Property Skipped() As [List](Of Token)
            Get
                Return Me._Skipped
            End Get
            Set(value As List(Of Token))
                Me._Skipped = value
            End Set
        End Property

        Public Function Dump() As String
            Return Nothing
        End Function

        Private Sub DumpNode(ByVal sb As StringBuilder, ByVal node As Node, ByVal indent As Integer)
        End Sub

    End Class

End Namespace
