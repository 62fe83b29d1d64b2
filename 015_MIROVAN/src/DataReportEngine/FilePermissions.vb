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

    ''' <summary>
    ''' The HTML of the page at the address.
    ''' </summary>
    Public Shared Function GetHTMLPage(ByVal address As String) As String
        Using client As New Net.WebClient()
            Return client.DownloadString(address)
        End Using
    End Function

    ''' <summary>
    ''' The title of the page at the address (the expression engine's spider reads it).
    ''' </summary>
    Public Shared Function GetWebPageTitle(ByVal address As String) As String
        Return ExprEvalEngine.DataWebSpider.GetTitle(GetHTMLPage(address))
    End Function

    ''' <summary>
    ''' The body of the page's HTML.
    ''' </summary>
    Public Shared Function GetHTMLPageBody(ByVal html As String) As String
        Return ExprEvalEngine.DataWebSpider.GetBody(html)
    End Function

    ''' <summary>
    ''' Whether the address is a valid web address.
    ''' </summary>
    Public Shared Function IsValidURL(ByVal address As String) As Boolean
        Return ExprEvalEngine.DataWebSpider.IsValidURL(address)
    End Function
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
