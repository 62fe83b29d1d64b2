#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Security.Principal

#End Region

Namespace MIROVAN.UtilityLibrary

    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class FilePermissions

    ''' <summary>
    ''' Validates the component licence
    ''' </summary>
    ''' <remarks></remarks>
    Shared Sub New()
        Bootstrap.LicenseBootstrap.Initialize()
        LicenseManager.Validate(GetType(FilePermissions))
    End Sub

    ''' <summary>
    ''' Test writing to directory by creating a temporary text file
    ''' </summary>
    ''' <param name="directory">The path to the location to write</param>
    ''' <returns>Whether it can write to that directory or not</returns>
    ''' <remarks></remarks>
    Public Shared Function CanWriteToDirectory(ByVal directory As String) As Boolean
        Try
            Dim writer As New StreamWriter(String.Concat(directory, "\testaos.xtf"))
            writer.Close()
            File.Delete(String.Concat(directory, "\testaos.xtf"))
            Return True
        Catch ex As UnauthorizedAccessException
            Return False 'Not have write permission to directory
        Catch ex As DirectoryNotFoundException
            Return False 'Directory does not exist
        Catch ex As ArgumentException
            Return False 'Directory path contains illegal characters
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
