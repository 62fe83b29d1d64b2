Imports System.IO
Imports System.IO.Compression
Imports System.Text

Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' Reads and writes ASCII text files, plain or GZip-compressed (FileEncryption's compressed
    ''' encrypted files).
    ''' </summary>
    Public NotInheritable Class FileOperations

        Private Sub New()
        End Sub

        Public Shared Function ReadAsciiFile(ByVal path As String) As String
            Return File.ReadAllText(path, Encoding.ASCII)
        End Function

        Public Shared Sub WriteAsciiFile(ByVal path As String, ByVal text As String)
            File.WriteAllText(path, text, Encoding.ASCII)
        End Sub

        ''' <summary>
        ''' Writes text as ASCII through GZip to path.
        ''' </summary>
        Public Shared Sub Compress(ByVal text As String, ByVal path As String)
            Dim data As Byte() = Encoding.ASCII.GetBytes(text)
            Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                Using gz As New GZipStream(fs, CompressionMode.Compress)
                    gz.Write(data, 0, data.Length)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Reads the ASCII text of a file written by Compress.
        ''' </summary>
        Public Shared Function ReadCompressed(ByVal path As String) As String
            Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                Using gz As New GZipStream(fs, CompressionMode.Decompress)
                    Using reader As New StreamReader(gz, Encoding.ASCII)
                        Return reader.ReadToEnd()
                    End Using
                End Using
            End Using
        End Function

    End Class

End Namespace
