Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Command line parameter parsing.
  ''' </summary>
  Public Class CommandLine

#Region "Data Declarations"

    Private Const _Delimiter As String = " "

    Private _Cmdline As Collection
    Private _CmdText As String
    Private _Delim As String

#End Region

#Region "Constructors"

    Public Sub New()

      Call Initialize()
    End Sub

#End Region

#Region "Public Properties"

    Public Property Delimiter() As String
      Get
        Return _Delim
      End Get
      Set(ByVal Value As String)
        _Delim = Value
        Call Initialize()
      End Set
    End Property

    Public Property CommandString() As String
      Get

        Return _CmdText
      End Get
      Set(ByVal Value As String)
        _CmdText = Value
        Call Initialize()
      End Set
    End Property

    Public ReadOnly Property ParameterCount() As Integer
      Get
        ' _Cmdline stays Nothing until Parse runs, so reading this before then throws.
        Return _Cmdline.Count
      End Get
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns "" when Parameter is not among the tokens.
    ''' </summary>
    Public Function GetValue(ByVal Parameter As String) As String

      Dim ItemIndex As Integer = GetParameterIndex(Parameter)
      Dim Value As String = ""

      If ItemIndex > -1 Then
        ' GetParameterIndex counts from 0, and this adds 2 before passing the value to GetItem.
        Value = GetItem(ItemIndex + 2)
      End If

      Return Value
    End Function

    ''' <summary>
    ''' Index goes straight to Collection.Item, which counts from 1, not 0.
    ''' </summary>
    Public Function GetItem(ByVal Index As Integer) As String

      Dim Result As String = ""

      If Index > 0 Then
        ' An Index larger than Count returns "" instead of throwing.
        If _Cmdline.Count >= Index Then
          Result = CStr(_Cmdline.Item(Index))
        End If
      End If

      Return Result
    End Function

    Private Function GetParameterIndex(ByVal Parameter As String) As Integer

      Dim Index As Integer = 0
      Dim Result As Integer = -1
      Dim ItemLine As String

      'Search the parameter list for Parameter.
      For Each ItemLine In _Cmdline

        ' The match is exact and case-sensitive. With duplicate tokens, the first one wins.
        If ItemLine = Parameter Then
          Result = Index
          Exit For
        End If
        ' The position counts from 0, unlike the 1-based Collection it walks.
        Index += 1
      Next

      Return Result
    End Function

    'Look to see if the parameter exists in the list without worrying about a value for its key.
    Public Function HasParameter(ByVal Parameter As String) As Boolean

      Dim Result As Boolean = GetParameterIndex(Parameter) > -1

      'Not realy used until we start checking specific param values. This does
      'a good job of simply checking if the parameter exists or not.

      Return Result
    End Function

    Private Sub Initialize()

    End Sub

    ''' <summary>
    ''' This Delimiter is independent of the Delimiter property. Only this argument is used to
    ''' split.
    ''' </summary>
    Public Function Parse(ByVal CommandString As String, Optional ByVal Delimiter As String = " ") As Collection

      _CmdText = CommandString
      ' Each call replaces the list, so tokens from an earlier command string do not remain.
      _Cmdline = New Collection
      ' Consecutive delimiters produce empty tokens, which are kept. An empty CommandString yields
      ' one empty token.
      For Each Item As String In Split(CommandString, Delimiter)
        _Cmdline.Add(Item)
      Next

      Return _Cmdline
    End Function

#End Region

  End Class

End Namespace
