Imports System.Type
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Public Class TokenScanner
    ''' <summary>
    ''' Shared, so any change here is seen by every scanner.
    ''' </summary>
    Private Shared DefaultSkipList As List(Of Integer)
    Private Shared PatternsLoaded As Boolean
    Private TokenRegent As Token
    Private SkipList As List(Of Integer)

    Public Property Input() As String
    Public Property StartPos() As Integer
    Public Property EndPos() As Integer
    Public Property CurrentLine() As Integer
    Public Property CurrentColumn() As Integer
    Public Property CurrentPosition() As Integer
    Public Property Skipped() As List(Of Token)

    ''' <summary>
    ''' Shared by every scanner and keyed by integer token type, so one set of patterns serves all
    ''' instances.
    ''' </summary>
    Public Shared Property Patterns() As Dictionary(Of Integer, Regex)

    ''' <summary>
    ''' Runs once before the class is first used, so pattern loading always starts out unset.
    ''' </summary>
    Shared Sub New()
        PatternsLoaded = False
    End Sub
    Public Sub Initialize(ByVal Input As String)

    End Sub
    Public Shared Sub LoadPatterns()

    End Sub
    Public Sub LoadTokens()

    End Sub
    Public Function GetToken(ByVal TokenType As Integer) As Token

    End Function
    Public Function Execute(ByVal ParamArray TokenTypes() As Integer) As Token

    End Function
    Public Function ReadAhead(ByVal ParamArray TokenTypes() As Integer) As Token

    End Function
End Class
