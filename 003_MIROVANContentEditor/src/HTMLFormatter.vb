' Groups static HTML formatting entry points and a nested colour formatter, each type guarded by a
' license check in its static constructor. The string overload of IndentHTML parses through
' HTMLParser and defers to the document overload. CleanHTML, StripTags, CColorFormatter.Format and
' the document overload of IndentHTML all return Nothing.
Imports System.Web
Imports System.ComponentModel

<LicenseProvider(GetType(MIROVAN.ContentEditor.LCore.LicenseVerifier))> _
Public Class HTMLFormatter

    ''' <summary>
    ''' Validation runs once per type, so HTMLFormatter and CColorFormatter are each checked on
    ''' their own first use.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(HTMLFormatter))
    End Sub

    Public Shared Function CleanHTML(ByVal sHTML As String) As String

        Return Nothing

    End Function

    Public Shared Function IndentHTML(ByVal sHTML As String) As String

        Return IndentHTML(MIROVAN.ContentEditor.DataConvertor.HTMLParser.Parse(sHTML))

    End Function

    Public Shared Function IndentHTML(ByVal oDoc As HtmlAgilityPack.HtmlDocument) As String

    End Function

    Public Shared Function StripTags(ByVal HTML As String) As String

        Return Nothing

    End Function


    <LicenseProvider(GetType(MIROVAN.ContentEditor.LCore.LicenseVerifier))> _
    Friend Class CColorFormatter

        Shared Sub New()
            LicenseManager.Validate(GetType(CColorFormatter))
        End Sub

        Public Shared Function Format(ByVal Color As System.Drawing.Color) As String
            Return Nothing
        End Function

    End Class


End Class
