Imports System.ComponentModel
Imports HtmlAgilityPack
Imports System.Xml

Namespace DataConvertor

<LicenseProvider(GetType(UserLicenseProvider))>
Public NotInheritable Class HTML

#Region "HTML To XML"

    Public Shared Function HTMLToXML(
      ByVal content As String) As String

    End Function

    Public Shared Function HTMLToXML(
      ByVal htmlDocument As HtmlDocument) As String


    End Function
#End Region

#Region "Remove XML Attributes"

    Public Shared Sub RemoveXMLAttributes(
      ByVal htmlDocument As HtmlDocument)

    End Sub


#End Region

#Region "Constructor"

    ''' <summary>
    ''' A failed license check throws here, which makes every shared method of HTML throw
    ''' TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(HTML))
    End Sub

#End Region

End Class

End Namespace
