' Holds the scraped details of one web page as settable properties, with a method that renders its
' metadata as XML.
Imports MIROVAN.DataReportEngine.Files
Imports HtmlAgilityPack
Imports System.Web.UI.HtmlControls
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

Namespace DataReportEngine
Public Class WebPage

#Region "Properties"

    Public Property URL As String
    Public Property Domain As String
    Public Property Title As String
    Public Property Description As String
    Public Property Keywords As String
    Public Property Publisher As String
    Public Property Author As String
    Public Property Copyright As String
    Public Property Content As String
    Public Property Document As Object

    Public Property TimeStamp As Date
    Public Property ContentLength As Long
    Public Property StatusCode As HttpStatusCode

    Public Function GetMedaDataXML() As String

        ' Returns the OuterXml of a new XmlDocument to which none of the properties are added.
        Dim doc As XmlDocument = New XmlDocument
        Return doc.OuterXml

    End Function

    ''' <summary>
    ''' Delegates to the instance method, so a Nothing argument raises NullReferenceException.
    ''' </summary>
    Public Shared Function GetMedaDataXML(ByVal OBJECT_ As WebPage) As String


        Return OBJECT_.GetMedaDataXML()

    End Function

#End Region

End Class

End Namespace
