Imports System.IO
Imports System.IO.Packaging
Imports Ionic.Zip

Namespace DirReader

    ''' <summary>
    ''' Mixes System.IO.Packaging (Package) for the AddToArchive overloads with DotNetZip (ZipFile)
    ''' for listing and extraction.
    ''' </summary>
    Public Class FileCompression

        ''' <summary>
        ''' Create a package from a stream of bytes
        ''' </summary>
        ''' <param name="s"></param>
        ''' <param name="p"></param>
        ''' <remarks></remarks>
        Public Shared Sub ZipFiles(ByVal s As Stream, ByVal Files As List(Of String), Optional ByVal p As Integer = 0)

        End Sub

        ''' <summary>
        ''' Creates a file package
        ''' </summary>
        ''' <param name="Path"></param>
        ''' <remarks></remarks>
        Public Shared Sub ZipFiles(ByVal Path As String, ByVal ParamArray Files() As String)

        End Sub

        ''' <summary>
        ''' Creates a file package
        ''' </summary>
        ''' <param name="Path"></param>
        ''' <param name="Files"></param>
        ''' <param name="Options"></param>
        ''' <remarks></remarks>
        Public Shared Sub ZipFiles(ByVal Path As String, ByVal Files As List(Of String), Optional ByVal Options As Integer = 0)

        End Sub


        ''' <summary>
        ''' The Package is passed in, so opening, flushing and disposing it stay with the caller.
        ''' </summary>
        Public Shared Sub AddToArchive(ByVal zip As Package, ByVal fileToAdd As String)

        End Sub

        Public Shared Sub AddToArchive(ByVal zip As Package, ByVal zipUri As Uri)

        End Sub

        Public Shared Sub AddToArchive(ByVal zip As Package, ByVal uri As String, ByVal fileBytes As Byte())

        End Sub

        Public Shared Function GetFiles(ByVal Path As String) As ZipFile
            Return Nothing
        End Function

        ''' <summary>
        ''' The default action overwrites existing files at Destination without prompting. Callers
        ''' must test the returned ZipFile for Nothing.
        ''' </summary>
        Public Shared Function ExtractFiles(ByVal Path As String, ByVal Destination As String, Optional ByVal Action As ExtractExistingFileAction = ExtractExistingFileAction.OverwriteSilently) As ZipFile
            Return Nothing
        End Function

        Public Shared Sub Compress(ByVal fileToCompress As FileInfo)

        End Sub

        Public Shared Sub Decompress(ByVal fileToDecompress As FileInfo)

        End Sub

    End Class
End Namespace
