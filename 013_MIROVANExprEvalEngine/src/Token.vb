Imports System.Xml
Imports System.Xml.Serialization

<Serializable()> _
Public Class Token
    ''' <summary>
    ''' Serialized as an XML attribute rather than a child element.
    ''' </summary>
    <XmlAttribute()> _
    Public Property Type As Integer
    Public Property StartPos() As Integer
    ''' <summary>
    ''' EndPos is inclusive, so StartPos 3 and EndPos 5 give Length 3.
    ''' </summary>
    Public ReadOnly Property Length() As Integer
        Get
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

    End Sub
    Public Sub UpdateRange(ByVal T As Token)

    End Sub
    Public Overrides Function ToString() As String

    End Function
    Public Function GetTokenName() As String

    End Function
End Class
