' Describes a scanned token: an integer type code, the start and end offsets of its text in the
' input, its text, an optional value and a list of skipped tokens. Length is derived from the two
' offsets, and UpdateRange widens one token's span to cover another, so a token standing for
' several can report their combined extent.
Namespace ExprEvalEngine

    <Serializable()>
    Public Class Token

        Private _Type As Integer

        Private _StartPos As Integer

        Private _Text As String

        Private _Value As Object

        Private _Skipped As [List](Of Token)

        Private _EndPos As Integer

        Public Sub New()
        End Sub

        Public Sub New(type As Integer, startPos As Integer)
            Me._Type = type
            Me._StartPos = startPos
        End Sub


        ''' <summary>
        ''' Written as an XML attribute rather than a child element when the token is serialized
        ''' with XmlSerializer.
        ''' </summary>
        <System.Xml.Serialization.XmlAttribute()>
        Public Property Type() As Integer
            Get
                Return Me._Type
            End Get
            Set(value As Integer)
                Me._Type = value
            End Set
        End Property

        Public Property StartPos() As Integer
            Get
                Return Me._StartPos
            End Get
            Set(value As Integer)
                Me._StartPos = value
            End Set
        End Property

        ''' <summary>
        ''' Computed on each read as EndPos minus StartPos, so offsets 4 and 9 give 5; after
        ''' New(type, 4) with EndPos still 0 it gives -4.
        ''' </summary>
        Public ReadOnly Property Length() As Integer
            Get
                Return Me.EndPos - Me.StartPos
            End Get
        End Property

        Public Property EndPos() As Integer
            Get
                Return Me._EndPos
            End Get
            Set(value As Integer)
                Me._EndPos = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return Me._Text
            End Get
            Set(value As String)
                Me._Text = value
            End Set
        End Property

        Public Property Skipped() As [List](Of Token)
            Get
                Return Me._Skipped
            End Get
            Set(value As List(Of Token))
                Me._Skipped = value
            End Set
        End Property

        Public Property Value() As Object
            Get
                Return Me._Value
            End Get
            Set(value As Object)
                Me._Value = value
            End Set
        End Property

        ''' <summary>
        ''' Only ever grows the span: a token covering 5 to 8 merged with one covering 2 to 6 ends
        ''' up covering 2 to 8. A Nothing argument fails on the first comparison.
        ''' </summary>
        Public Sub UpdateRange(token As Token)
            If Me.StartPos > token.StartPos Then
                Me.StartPos = token.StartPos
            End If
            If Me.EndPos < token.EndPos Then
                Me.EndPos = token.EndPos
            End If
        End Sub

        Public Overrides Function ToString() As String
            Return Nothing
        End Function

        ''' <summary>
        '''   Gets the name of the token.
        ''' </summary>
        Public Function GetTokenName() As String
            Return Nothing
        End Function

    End Class

End Namespace
