' Holds a file's bytes as a source of values to compare. Load stores what ReadData returns, and
' Count and GetByIndex hand those bytes out one at a time as IComparable values.
Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Binary data read from a file for comparison.
  ''' </summary>
  Public Class BinaryFile : Inherits CompareFile

#Region "Data Declarations"

    Private _Data() As Byte

#End Region

#Region "Constructors"

    Public Sub New()
      MyBase.new()
    End Sub

    Public Sub New(ByVal sFile As String)
      MyBase.new()
      Load(sFile)
    End Sub

#End Region

#Region "Public Methods"

    Public Shadows Sub Load(ByVal sFile As String)

      _Data = ReadData(sFile)

    End Sub

    ''' <summary>
    ''' -1 means nothing has been loaded, so a loaded empty file, which gives 0, can still be told
    ''' apart.
    ''' </summary>
    Public Overrides Function Count() As Integer

      Dim result As Integer = -1

      If _Data Is Nothing = False Then
        result = _Data.Count
      End If

      Return result

    End Function

    Public Overrides Function GetByIndex(ByVal iIndex As Integer) As System.IComparable

      Dim result As System.IComparable = Nothing

      ' AndAlso skips the length check when nothing is loaded; an index at or past the end yields
      ' Nothing.
      If _Data Is Nothing = False AndAlso _
      _Data.Count > iIndex Then
        result = _Data(iIndex)
      End If

      Return result

    End Function

#End Region

  End Class

End Namespace
