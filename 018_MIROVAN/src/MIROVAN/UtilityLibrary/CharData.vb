' Loads a whole text file into a character array and serves its length and its single characters,
' each as an IComparable, for comparison by index.
Imports System.IO

Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Class for reading data from a UNICODE text file
  ''' </summary>
  Public Class CharData

#Region "Data Declarations"

    Private _Data() As Char

#End Region

#Region "Constructor"

    Public Sub New(ByVal DataString As String)

      Dim FileStream As New FileStream(DataString, FileMode.Open, FileAccess.Read)
      ' True lets a byte order mark choose the encoding; without one the reader falls back to its
      ' UTF-8 default.
      Dim StreamReader As New StreamReader(FileStream, True)
      Dim sData As String = StreamReader.ReadToEnd
      ' Closing the reader also closes the underlying FileStream.
      StreamReader.Close()

      _Data = sData.ToCharArray
    End Sub

#End Region

#Region "Class Functions"

    Public Function [Count]() As Integer

      Return _Data.Length
    End Function

    Public Function [GetByIndex](ByVal Index As Integer) As IComparable

      Dim Result As Char = _Data(Index)

      Return Result
    End Function

#End Region

  End Class

End Namespace
