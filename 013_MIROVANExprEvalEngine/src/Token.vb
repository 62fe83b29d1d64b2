' Holds one scanned token: its type code, its inclusive input span from StartPos to EndPos, the
' matched text, the tokens skipped just before it and an attached value. UpdateRange lets a token
' grow to cover others.
Imports System.Xml
Imports System.Xml.Serialization

<Serializable()> _
Public Class Token
    <XmlAttribute()> _
    Public Property Type As Integer
    Public Property StartPos() As Integer
    Public ReadOnly Property Length() As Integer
        Get
            ' Ends are inclusive, so a token at 3-5 has length 3, and an empty token with EndPos =
            ' StartPos - 1 has length 0.
            Return (EndPos - StartPos) + 1
        End Get
    End Property
    Public Property EndPos() As Integer
    Public Property Text() As String
    Public Property Skipped() As List(Of Token)
    Public Property Value As Object

    Public Sub New()

    End Sub
    Public Sub New(ByVal StartPos As Integer, ByVal EndPos As Integer)
        Me.StartPos = StartPos
        Me.EndPos = EndPos
    End Sub
    ''' <summary>
    ''' The range only widens: 4-9 updated with 2-6 becomes 2-9.
    ''' </summary>
    Public Sub UpdateRange(ByVal T As Token)
        If T.StartPos < Me.StartPos Then Me.StartPos = T.StartPos
        If T.EndPos > Me.EndPos Then Me.EndPos = T.EndPos
    End Sub
    Public Overrides Function ToString() As String
        If Me.Text Is Nothing Then Return Me.GetTokenName()
        Return Me.GetTokenName() & " '" & Me.Text & "'"
    End Function
    Public Function GetTokenName() As String
        ' Gives Nothing when Type is not a member of the enum.
        Return [Enum].GetName(GetType(Parse.TokenType), Me.Type)
    End Function
End Class
