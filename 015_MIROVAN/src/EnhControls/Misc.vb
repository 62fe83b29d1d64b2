' Two small helpers: BinarySerializer, which cannot be instantiated, writes an object graph to a
' stream and reads it back with BinaryFormatter. CharacterEncoder turns text into digits built
' from each character's two big-endian UTF-16 bytes.
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Management

Namespace EnhControls
Partial Public NotInheritable Class BinarySerializer

    Private Sub New()
    End Sub

    Public Shared Sub Serialize(Of T)(ByVal O As T, ByVal stream As System.IO.Stream)
        Dim formatter As New BinaryFormatter()
        formatter.Serialize(stream, O)
    End Sub

    Public Shared Function DeSerialize(Of T)(ByVal stream As System.IO.Stream) As T
        Dim formatter As New BinaryFormatter()
        Return DirectCast(formatter.Deserialize(stream), T)
    End Function

End Class

Public Class CharacterEncoder

    Public Shared Function Encode(ByVal text As String) As String
        Dim s As String = String.Empty

        For Each c As Char In text
            Dim b() As Byte = System.Text.Encoding.BigEndianUnicode.GetBytes(c)
            ' Each byte is written in decimal after "000", so "A", with bytes 0 and 65, gives
            ' "000000065".
            s &= "000" & b(0) & "000" & b(1)
        Next

        Return s
    End Function

End Class
End Namespace
