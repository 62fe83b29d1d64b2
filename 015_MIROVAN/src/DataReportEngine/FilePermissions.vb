Imports System.IO
Imports System.IO.Packaging
Imports System.Windows
Imports System.Windows.Forms

Imports Ionic.Zip
Imports System.Threading
Imports System.Management
Imports System.Security.AccessControl

Namespace DataReportEngine


Public Class FilePermissions
    Public Shared Function CanWriteToDirectory(ByVal dir As String) As Boolean


        Try

            ' GetAccessControl throws if the directory is missing or its ACL cannot be read; the
            ' catch keeps that from escaping.
            Dim acl As FileSystemSecurity = Directory.GetAccessControl(dir)

        Catch ex As Exception

        End Try


    End Function


End Class

End Namespace
