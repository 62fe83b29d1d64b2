' Builds zip archives through System.IO.Packaging, extracts them through the Ionic zip library,
' and gzips or ungzips single files. Each ZipFiles overload opens a package in Create mode on a
' file or a stream and feeds every listed path through AddToArchive. It closes the package in a
' Finally, so the parts already added are written even when a later one fails. Each AddToArchive
' overload creates one maximally compressed part and streams content into it through CopyStream,
' which the gzip pair also uses.
Imports System.IO
Imports System.IO.Packaging
Imports Ionic



Namespace UtilityLibrary
Public Class FileCompression

	Public Shared Sub ZipFiles(oFileStream As Stream, Files As List(Of String), Optional CompressionType As Integer = 0)
		' Closing the package in the Finally is what writes the finished archive into the stream.
		Dim pkg = ZipPackage.Open(oFileStream, FileMode.Create, FileAccess.ReadWrite)

		Try
			Dim oFile As String
			For Each oFile In Files
				AddToArchive(pkg, oFile)
			Next

		Finally
			pkg.Close()
		End Try
	End Sub
	Public Shared Sub ZipFiles(FileName As String, ParamArray Files As String())
		' FileMode.Create replaces any existing file with this name.
		Dim pkg = ZipPackage.Open(FileName, FileMode.Create, FileAccess.ReadWrite)

		Try
			Dim oFile As String
			For Each oFile In Files
				AddToArchive(pkg, oFile)
			Next

		Finally
			pkg.Close()
		End Try
	End Sub
	Public Shared Sub ZipFiles(FileName As String, Files As List(Of String), Optional CompressionType As Integer = 0)
		Dim pkg = ZipPackage.Open(FileName, FileMode.Create, FileAccess.ReadWrite)

		Try
			Dim oFile As String
			For Each oFile In Files
				AddToArchive(pkg, oFile)
			Next

		Finally
			pkg.Close()
		End Try
	End Sub
	Public Shared Sub AddToArchive(pkg As Package, path As String)
		' Only the file name becomes the part URI, so two paths sharing a file name map to the
		' same part and CreatePart throws on the second. Every part is labeled application/zip
		' whatever its content.
		Dim uriFileDestination = PackUriHelper.CreatePartUri(New Uri(IO.Path.GetFileName(path), UriKind.Relative))

		' Add a Package Part.
		Dim packagePart = pkg.CreatePart(uriFileDestination, Net.Mime.MediaTypeNames.Application.Zip, CompressionOption.Maximum)

		Using fileStream = New FileStream(path, FileMode.Open, FileAccess.Read)
			CopyStream(fileStream, packagePart.GetStream())
		End Using
	End Sub
	Public Shared Sub AddToArchive(upk As Package, uriFileSource As Uri)
		' A missing file raises a plain Exception naming the path instead of reaching FileStream.
		If File.Exists(uriFileSource.OriginalString) Then
			Dim uriFileDestination = PackUriHelper.CreatePartUri(New Uri(IO.Path.GetFileName(uriFileSource.OriginalString), UriKind.Relative))
			' Add a Package Part.
			Dim packagePart = upk.CreatePart(uriFileDestination, Net.Mime.MediaTypeNames.Application.Zip, CompressionOption.Maximum)

			Using fileStream = New FileStream(uriFileSource.LocalPath, FileMode.Open, FileAccess.Read)
				CopyStream(fileStream, packagePart.GetStream())
			End Using
		Else
			Throw New Exception("File " & uriFileSource.AbsolutePath & " does not exist")
		End If
	End Sub
	Public Shared Sub AddToArchive(pkg As Package, FileName As String, FileData As Byte())
		' FileName is used whole as the part URI, so unlike the path overload it can place the
		' data under a folder inside the archive.
		Dim uriFileDestination = PackUriHelper.CreatePartUri(New Uri(FileName, UriKind.Relative))

		' Add a Package Part.
		Dim packagePart = pkg.CreatePart(uriFileDestination, Net.Mime.MediaTypeNames.Application.Zip, CompressionOption.Maximum)

		Using fdms = New MemoryStream(FileData)
			CopyStream(fdms, packagePart.GetStream())
		End Using
	End Sub
	Public Shared Function GetFiles(path As String) As Zip.ZipFile
		Return New Zip.ZipFile(path)
	End Function
	''' <summary>
	''' Returns the opened ZipFile, so the caller owns it and must dispose it. If extraction fails,
	''' it is disposed here before the exception is rethrown. Existing files are handled per
	''' ExtractType and are overwritten silently by default.
	''' </summary>
	Public Shared Function ExtractFiles(ByVal zipFile As String, ByVal exdir As String, Optional ExtractType As Zip.ExtractExistingFileAction = Zip.ExtractExistingFileAction.OverwriteSilently) As Zip.ZipFile
		Dim oZ As Zip.ZipFile = Zip.ZipFile.Read(zipFile)

		' Appends a trailing backslash when missing: in "C:\out" the last backslash is at 2, below
		' 5, so it becomes "C:\out\". In "C:\out\" it is at 6, equal to Length - 1, so it is left
		' alone. An empty exdir compares -1 with -1 and stays empty.
		If exdir.LastIndexOf("\"c) < exdir.Length - 1 Then exdir &= "\"

		With oZ
			Try
				.ExtractAll(exdir, ExtractType)
			Catch
				oZ.Dispose()
				Throw
			End Try
		End With

		Return oZ
	End Function
	''' <summary>
	''' Copies the whole source stream into the target stream, from the source's current position.
	''' </summary>
	Private Shared Sub CopyStream(source As Stream, target As Stream)
		source.CopyTo(target)
	End Sub
	''' <summary>
	''' Writes the file gzip-compressed beside it, with ".gz" added to its name; a hidden file or one
	''' already ending in ".gz" is left as it is.
	''' </summary>
	Public Shared Sub Compress(fi As FileInfo)
		If (fi.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden OrElse fi.Extension = ".gz" Then Return
		' Using disposes in reverse order, so gzip closes first and flushes its final block into
		' outFile before that file closes. File.Create overwrites an existing ".gz".
		Using inFile As FileStream = fi.OpenRead(), outFile As FileStream = File.Create(fi.FullName & ".gz"), gzip As New Compression.GZipStream(outFile, Compression.CompressionMode.Compress)
			CopyStream(inFile, gzip)
		End Using
	End Sub
	''' <summary>
	''' Writes the gzip file's content beside it, under its name without the ".gz" extension.
	''' </summary>
	Public Shared Sub Decompress(fi As FileInfo)
		' Strips whatever extension the file has without checking that it is ".gz": "log.txt.gz"
		' gives "log.txt".
		Dim origName As String = fi.FullName.Remove(fi.FullName.Length - fi.Extension.Length)
		Using inFile As FileStream = fi.OpenRead(), gzip As New Compression.GZipStream(inFile, Compression.CompressionMode.Decompress), outFile As FileStream = File.Create(origName)
			CopyStream(gzip, outFile)
		End Using
	End Sub
End Class
End Namespace
