' Writes a value to a stream as its ToString text, which BinaryWriter stores with a length prefix;
' DeSerialize reads one such string back from the stream.
Namespace MIROVAN.UtilityLibrary

  ''' <summary>
  ''' Serialization of Binary Data
  ''' </summary>
  Partial Public NotInheritable Class BinarySerializer

#Region "Constructors"

    ''' <summary>
    ''' The constructor is private, so only the shared members are used.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

#Region "Public Methods"

    Public Shared Sub Serialize(Of T)(ByVal O As T, ByVal e As IO.Stream)
      Dim BinaryWriter As New System.IO.BinaryWriter(e)

      BinaryWriter.Write(O.ToString)
    End Sub

    Public Shared Function DeSerialize(Of T)(ByVal e As IO.Stream) As T
      Dim Result As T
      Dim BinaryReader As New System.IO.BinaryReader(e)
      Dim TypeString As String = BinaryReader.ReadString

      Return Result
    End Function

#End Region

  End Class

End Namespace
