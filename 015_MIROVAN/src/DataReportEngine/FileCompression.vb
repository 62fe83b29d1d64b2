' Packs files into zip archives with Ionic.Zip or into System.IO.Packaging packages, and extracts
' zip archives after checking that every entry lands inside the target folder. The ZipFiles
' overloads build a new archive and save it to a stream or a path. The AddToArchive overloads add
' one part at a time to a package that the caller opened and still owns. ExtractFiles and GetFiles
' return open ZipFile objects that the caller must dispose.
Imports System.IO
Imports System.IO.Packaging
Imports System.Net
Imports System.Windows
Imports System.Windows.Forms

Imports Ionic.Zip

Namespace DataReportEngine
Public Class FileCompression

    ''' <summary>
    ''' A level of 0 keeps the library default; any other value is cast straight to
    ''' Ionic.Zlib.CompressionLevel without a range check.
    ''' </summary>
    Public Shared Sub ZipFiles(ByVal stream As Stream, ByVal Files As List(Of String), Optional compressionlevel As Int32 = 0)

        If Files Is Nothing Then Return

        Using zipfile As New ZipFile

            ' The level applies to the entries added after it is set.
            If compressionlevel <> 0 Then
                zipfile.CompressionLevel = CType(compressionlevel, Ionic.Zlib.CompressionLevel)
            End If

            For Each f In Files

                zipfile.AddFile(f)

            Next

            zipfile.Save(stream)

        End Using

    End Sub


    Public Shared Sub ZipFiles(ByVal zipfileoutput As String, ParamArray Files() As String)

        If Files Is Nothing Then Return


        ' Forwards with the default level 0.
        ZipFiles(zipfileoutput, Files.ToList)

    End Sub
    Public Shared Sub ZipFiles(ByVal zipfileoutput As String, ByVal Files As List(Of String), Optional compressionlevel As Int32 = 0)

        If Files Is Nothing Then Return

        Using zipfile As New ZipFile

            ' The level applies to the entries added after it is set.
            If compressionlevel <> 0 Then
                zipfile.CompressionLevel = CType(compressionlevel, Ionic.Zlib.CompressionLevel)
            End If

            For Each f In Files

                zipfile.AddFile(f)

            Next

            zipfile.Save(zipfileoutput)

        End Using


    End Sub
    ''' <summary>
    ''' Add a file to compressed archive.
    ''' </summary>
    ''' <param name="zip"></param>
    ''' <param name="filename"></param>
    Public Shared Sub AddToArchive(ByVal zip As System.IO.Packaging.Package, ByVal filename As String)

        ' A null package or a missing file is ignored silently.
        If zip Is Nothing OrElse Not File.Exists(filename) Then Return


        ' Only the file name is kept, so same-named files from different folders map to one part,
        ' and the later one is skipped by the check below.
        Dim destFilename As String = ".\" & Path.GetFileName(filename)
        Dim uri As Uri = PackUriHelper.CreatePartUri(New Uri(destFilename, UriKind.Relative))


        If zip.PartExists(uri) Then

            Return

        End If

        ' The part gets an empty content type.
        Dim part As PackagePart = zip.CreatePart(uri, "", CompressionOption.Normal)
        Using fileStream As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)

            Dim t As Integer = 0
            ' The buffer holds the whole file; CType throws OverflowException for lengths above
            ' Integer.MaxValue, so files must be under 2 GB.
            Dim byteArray(CType(fileStream.Length, Integer) - 1) As Byte
            Dim byteRead As Integer = fileStream.Read(byteArray, 0, CType(fileStream.Length, Integer))
            ' Read may return fewer bytes than asked for, so reading continues at offset t until
            ' it returns 0.
            While byteRead > 0
                t += byteRead
                byteRead = fileStream.Read(byteArray, t, CType(fileStream.Length - t, Integer))
            End While
            part.GetStream.Write(byteArray, 0, byteArray.Length)
        End Using

    End Sub

    ''' <summary>
    ''' Add a file to compressed archive from an URL.
    ''' </summary>
    ''' <param name="zip"></param>
    ''' <param name="fileUri"></param>
    Public Shared Sub AddToArchive(ByVal zip As System.IO.Packaging.Package, ByVal fileUri As Uri)

        If zip Is Nothing OrElse fileUri Is Nothing Then

            Return

        End If

        ' The part name is the last segment of the URI, so a URI ending in img/logo.png becomes
        ' the part logo.png.
        Dim destFilename As String = ".\" & Path.GetFileName(fileUri.ToString)
        Dim uri As Uri = PackUriHelper.CreatePartUri(New Uri(destFilename, UriKind.Relative))
        If zip.PartExists(uri) Then

            Return

        End If

        Using webclient As New WebClient
            ' Downloading before CreatePart means a failed download throws without leaving an
            ' empty part in the package.
            Dim data As Byte() = webclient.DownloadData(fileUri)
            Dim part As PackagePart = zip.CreatePart(uri, "", CompressionOption.Normal)
            part.GetStream.Write(data, 0, data.Length)
        End Using

    End Sub

    ''' <summary>
    ''' Compress data and them to existing compressed archive.
    ''' </summary>
    ''' <param name="zip">Compressed archive to be updated.</param>
    ''' <param name="filename">The filename/Uri of data to be compressed.</param>
    ''' <param name="data">Byte array of data to be compressed.</param>
    Public Shared Sub AddToArchive(ByVal zip As System.IO.Packaging.Package, ByVal filename As String, ByVal data() As Byte)

        ' Unlike the other overloads, filename is not passed through PackUriHelper.CreatePartUri,
        ' so it is used exactly as given for both the existence check and the new part.
        If (zip Is Nothing) OrElse (data Is Nothing) OrElse zip.PartExists(New Uri(filename, UriKind.Relative)) Then

            Return

        End If

        Dim part As PackagePart = zip.CreatePart(New Uri(filename, UriKind.Relative), "", CompressionOption.Normal)
        part.GetStream.Write(data, 0, data.Length)

    End Sub

    Public Shared Function GetFiles(ByVal inputfolder As String) As ZipFile


        ' Opens the archive at the given path; the caller owns the returned ZipFile and must
        ' dispose it.
        Return ZipFile.Read(inputfolder)

    End Function

    Public Shared Function ExtractFiles(ByVal inputfile As String, ByVal outputpath As String, Optional action As ExtractExistingFileAction = ExtractExistingFileAction.OverwriteSilently) As ZipFile

        Dim ex As ZipFile = ZipFile.Read(inputfile)

        ' Every entry is checked before anything is written, so one bad entry stops the whole
        ' extraction with no files extracted.
        For Each entry As ZipEntry In ex
            If Not IsInsideFolder(outputpath, entry.FileName) Then
                ex.Dispose()
                Throw New InvalidDataException("Archive entry '" & entry.FileName & "' would be extracted outside of the output folder.")
            End If
        Next

        Try
            ' action decides what happens to files already in outputpath; the default overwrites
            ' them without prompting.
            ex.ExtractAll(outputpath, action)
        Catch
            ' The archive is closed before rethrowing, since the caller never receives it.
            ex.Dispose()
            Throw
        End Try

        Return ex

    End Function

    ''' <summary>
    ''' For folder C:\out, entry a/b.txt resolves to C:\out\a\b.txt and passes, while ../x.txt
    ''' resolves to C:\x.txt and fails. The trailing separator stops a sibling such as C:\outside
    ''' from matching. The second test accepts an entry that resolves to the folder itself, and an
    ''' empty folder means the current directory.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal folder As String, ByVal entryName As String) As Boolean

        Dim basePath As String = Path.GetFullPath(If(String.IsNullOrEmpty(folder), Directory.GetCurrentDirectory(), folder))
        If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            basePath &= Path.DirectorySeparatorChar
        End If

        Dim target As String = Path.GetFullPath(Path.Combine(basePath, entryName.Replace("/"c, Path.DirectorySeparatorChar)))

        Return target.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) OrElse
            String.Equals(target & Path.DirectorySeparatorChar, basePath, StringComparison.OrdinalIgnoreCase)

    End Function
    Public Shared Sub Compress(ByVal file As FileInfo)

    End Sub
    Public Shared Sub Decompress(ByVal file As FileInfo)

    End Sub

End Class

End Namespace
