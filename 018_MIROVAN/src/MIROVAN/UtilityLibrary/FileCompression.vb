Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.IO.Packaging
Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class FileCompression

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(FileCompression))
    End Sub

    ''' <summary>
    ''' This creates a package-level relationship to the part, then the part itself, typed
    ''' application/zip whatever the file holds. fileToAdd is both the disk path, resolved against
    ''' the current directory, and the part name, so it must be relative, e.g. "docs/readme.txt". An
    ''' absolute path raises UriFormatException. Adding the same name twice fails in CreatePart with
    ''' InvalidOperationException after the relationship is already in place. The part stream is
    ''' left open, and its bytes are committed when the caller flushes or closes the package.
    ''' </summary>
    Public Shared Sub AddToArchive(ByVal refPackage As System.IO.Packaging.Package, ByVal fileToAdd As String)
        ' This check runs first so that a missing file fails before anything is added to the
        ' package.
        If refPackage Is Nothing OrElse Not File.Exists(fileToAdd) Then
            Throw New ArgumentException(
                "The supplied package is null or the file '" + fileToAdd + "' cannot be found.")
        End If

        ' Prepare a relationship to the file we're adding. Packages can contain files not
        ' directly associated with the module - so you use a PackageRelationship to link
        ' the two together. In this case the text file only has meaning as a resource
        ' (a WPF text file and image) of the "module" being compressed and stored as a package.
        Dim refPackageRelationship As PackageRelationship
        ' The comparison is case-sensitive: "notes.TXT" takes the other branch.
        If fileToAdd.EndsWith(".txt") Then
            ' Add a relationship to the TXT file containing a hint as to what the file contains.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileToAdd, UriKind.Relative), TargetMode.Internal,
                       "http://schemas.vendor.example/package/2006/relationships/metadata/corehint")
        Else
            ' Add the non-TXT file to the package as a relationship named jpgs, indicating that
            ' the target contains images.
            ' Add a package relationship from the root of the package to the image part.
            ' Note that you could establish a root-to-package relationship on each
            ' non-package part. For purposes of this demonstration add all imgaes to the
            ' root of the package for later discovery and manipulation.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileToAdd, UriKind.Relative), TargetMode.Internal,
                       "http://schemas.vendor.example/package/2006/relationships/relationname/target")

        End If
        ' Prepare the Part (which is consider a physical item stored in the package) for the 
        ' current zip file entry.
        ' Construct the Part to add as a binding of the target and the relationship
        Dim refPackagePart As PackagePart = refPackage.CreatePart(
              PackUriHelper.CreatePartUri(refPackageRelationship.TargetUri),
              System.Net.Mime.MediaTypeNames.Application.Zip,
              CompressionOption.SuperFast)

        ' Open file to add as a stream for use in adding the part.
        Using sourceStream As FileStream = File.OpenRead(fileToAdd)
            ' Add this image part to the package
            sourceStream.CopyTo(refPackagePart.GetStream())
        End Using
    End Sub

    ''' <summary>
    ''' The steps are the same as in the String overload, with LocalPath as both the disk path and
    ''' the part name. LocalPath needs an absolute Uri and raises InvalidOperationException for a
    ''' relative one.
    ''' </summary>
    Public Shared Sub AddToArchive(ByVal refPackage As System.IO.Packaging.Package, ByVal fileToAdd As Uri)
        If refPackage Is Nothing OrElse Not File.Exists(fileToAdd.LocalPath) Then
            Throw New ArgumentException(
                "The supplied package is null or the file '" + fileToAdd.LocalPath + "' cannot be found.")
        End If

        ' Prepare a relationship to the file we're adding. Packages can contain files not
        ' directly associated with the module - so you use a PackageRelationship to link
        ' the two together. In this case the text file only has meaning as a resource
        ' (a WPF text file and image) of the "module" being compressed and stored as a package.
        Dim refPackageRelationship As PackageRelationship
        If fileToAdd.LocalPath.EndsWith(".txt") Then
            ' Contains a hint as to what the file contains.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileToAdd.LocalPath, UriKind.Relative), TargetMode.Internal,
                                                       "http://schemas.vendor.example/package/2006/relationships/metadata/corehint")
        Else
            ' Add the non-TXT file to the package as a relationship named jpgs, indicating that
            ' the target contains images.
            ' Add a package relationship from the root of the package to the image part.
            ' Note that you could establish a root-to-package relationship on each
            ' non-package part. For purposes of this demonstration add all imgaes to the
            ' root of the package for later discovery and manipulation.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileToAdd.LocalPath, UriKind.Relative), TargetMode.Internal,
                       "http://schemas.vendor.example/package/2006/relationships/relationname/target")

        End If
        ' Prepare the Part (which is consider a physical item stored in the package) for the 
        ' current zip file entry.
        ' Construct the Part to add as a binding of the target and the relationship
        Dim refPackagePart As PackagePart = refPackage.CreatePart(
              PackUriHelper.CreatePartUri(refPackageRelationship.TargetUri),
              System.Net.Mime.MediaTypeNames.Application.Zip,
              CompressionOption.SuperFast)

        ' Open file to add as a stream for use in adding the part.
        Using sourceStream As FileStream = File.OpenRead(fileToAdd.LocalPath)
            ' Add this image part to the package
            sourceStream.CopyTo(refPackagePart.GetStream())
        End Using
    End Sub

    ''' <summary>
    ''' fileName is only a part name, and no disk file is read. An empty array adds an empty part,
    ''' and a repeated fileName fails in CreatePart as above.
    ''' </summary>
    Public Shared Sub AddToArchive(ByVal refPackage As System.IO.Packaging.Package, ByVal fileName As String, ByVal bytes As Byte())
        If refPackage Is Nothing OrElse IsNothing(bytes) Then
            Throw New ArgumentException(
                "The supplied package is null or the file '" + fileName + "' cannot be found.")
        End If

        ' Prepare a relationship to the file we're adding. Packages can contain files not
        ' directly associated with the module - so you use a PackageRelationship to link
        ' the two together. In this case the text file only has meaning as a resource
        ' (a WPF text file and image) of the "module" being compressed and stored as a package.
        Dim refPackageRelationship As PackageRelationship
        If fileName.EndsWith(".txt") Then
            ' Contains a hint as to what the file contains.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileName, UriKind.Relative), TargetMode.Internal,
                       "http://schemas.vendor.example/package/2006/relationships/metadata/corehint")
        Else
            ' Add the non-TXT file to the package as a relationship named jpgs, indicating that
            ' the target contains images.
            ' Add a package relationship from the root of the package to the image part.
            ' Note that you could establish a root-to-package relationship on each
            ' non-package part. For purposes of this demonstration add all imgaes to the
            ' root of the package for later discovery and manipulation.
            refPackageRelationship = refPackage.CreateRelationship(
                       New Uri(fileName, UriKind.Relative),
                       TargetMode.Internal,
                       "http://schemas.vendor.example/package/2006/relationships/relationname/target")

        End If
        ' Prepare the Part (which is consider a physical item stored in the package) for the current zip file entry.
        ' Construct the Part to add as a binding of the target and the relationship
        Dim refPackagePart As PackagePart = refPackage.CreatePart(
              PackUriHelper.CreatePartUri(refPackageRelationship.TargetUri),
              System.Net.Mime.MediaTypeNames.Application.Zip,
              CompressionOption.SuperFast)

        ' Add this image part to the package
        refPackagePart.GetStream().Write(bytes,
                                         0,
                                         bytes.Length)
    End Sub

    ''' <summary>
    ''' This returns an open ZipFile that the caller owns and must Dispose, or Nothing when the file
    ''' does not exist. A file that is not a valid zip raises an exception from Read.
    ''' </summary>
    Public Shared Function GetFiles(ByVal ZipFileName As String) As Ionic.Zip.ZipFile
        If System.IO.File.Exists(ZipFileName) Then
            Dim Z = Ionic.Zip.ZipFile.Read(ZipFileName)
            Return Z
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Every entry is extracted under DirectoryName, and by default existing files are overwritten
    ''' without notice. Nothing is extracted and Nothing is returned when the zip is missing.
    ''' </summary>
    Public Shared Function ExtractFiles(ByVal ZipFileName As String, ByVal DirectoryName As String, Optional ByVal behavior As Ionic.Zip.ExtractExistingFileAction = Ionic.Zip.ExtractExistingFileAction.OverwriteSilently) As Ionic.Zip.ZipFile
        If System.IO.File.Exists(ZipFileName) Then
            Using Z As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZipFileName)
                Z.ExtractAll(DirectoryName, behavior)
                Return Z
            End Using
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The output is fi.FullName plus ".gz" beside the source, e.g. report.doc becomes
    ''' report.doc.gz, and any earlier .gz of that name is replaced. Hidden files and files ending
    ''' in .gz are skipped silently, though the source is still opened first. The ".gz" test is
    ''' case-sensitive, so "a.GZ" is compressed again.
    ''' </summary>
    Public Shared Sub Compress(ByVal fi As System.IO.FileInfo)
        ' Get the stream of the source file.
        Using inFile As FileStream = fi.OpenRead()
            ' Prevent compressing hidden and 
            ' already compressed files.
            If (File.GetAttributes(fi.FullName) _
                And FileAttributes.Hidden) _
                <> FileAttributes.Hidden _
                And fi.Extension <> ".gz" Then
                ' Create the compressed file.
                Using outFile As FileStream = _
                File.Create(fi.FullName + ".gz")
                    Using compressionStream As GZipStream = _
                     New GZipStream(outFile, _
                     System.IO.Compression.CompressionMode.Compress, True)
                        ' Copy the source file into 
                        ' the compression stream.
                        inFile.CopyTo(compressionStream)
                    End Using

                    Console.WriteLine("Compressed {0} from {1} to {2} bytes.", _
                            fi.Name, fi.Length.ToString(), outFile.Length.ToString())
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Whatever the last extension is gets dropped: report.doc.gz becomes report.doc, overwriting
    ''' that file if present. A file with no extension maps to its own path, and File.Create then
    ''' fails because the input is already open. Input that is not gzip raises InvalidDataException
    ''' while copying, leaving a partial output file.
    ''' </summary>
    Public Shared Sub Decompress(ByVal fi As System.IO.FileInfo)
        ' Get the stream of the source file.
        Using inFile As FileStream = fi.OpenRead()
            ' Get original file extension, for example
            ' "doc" from report.doc.gz.
            Dim curFile As String = fi.FullName
            Dim origName As String = curFile.Remove(curFile.Length - fi.Extension.Length)

            ' Create the decompressed file.
            Using outFile As FileStream = File.Create(origName)
                Using decompressionStream As GZipStream = New GZipStream(inFile, System.IO.Compression.CompressionMode.Decompress)
                    ' Copy the decompression stream 
                    ' into the output file.
                    decompressionStream.CopyTo(outFile)
                    Console.WriteLine("Decompressed: {0}", fi.Name)
                End Using
            End Using
        End Using
    End Sub

End Class
End Namespace
