Imports System.ComponentModel

Namespace DataConvertor

''' <summary>
''' As in the other converters, the license is checked in the shared constructor.
''' </summary>
<LicenseProvider(GetType(UserLicenseProvider))>
Public NotInheritable Class JSon

#Region "Constructor"

    ''' <summary>
    ''' The private constructor blocks instances, so everything here is called through the class.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

#Region "Json Functions"

    ''' <summary>
    ''' A failed license check throws here, and every later use of JSon then throws
    ''' TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(JSon))

    End Sub

#Region "Indent Json"

    Public Shared Function Indent(
      ByVal json As String) As String
        Return Nothing
    End Function

#End Region

#Region "XML To Json"

    Public Shared Function XmlToJSON(
      ByVal xmlString As String) As String
        Return Nothing
    End Function

    Public Shared Function XmlToJSON(
      ByVal xml As System.Xml.XmlDocument) As String
        Return Nothing
    End Function

#End Region

#Region "Json To XML"

    Private Shared Sub ConvertJSonObjectsToXmlNodes(ByVal currentNode As Object, ByVal jsonObject As Object, ByVal isParentAnArray As Boolean)

    End Sub
    Private Shared Sub ConvertJSonObjectsToMultipleXmlNodes(ByVal childNodeNames As SortedList(Of String, Object), ByVal currentNode As Object, ByVal jsonObject As Object)

    End Sub

    Private Shared Sub ConvertJSonObjectsToSingleXmlNode(ByVal currentNode As Object, ByVal childName As Object, ByVal jsonObject As Object, ByVal isParentAnArray As Boolean)

    End Sub

    Private Shared Function XmlGetValidXmlNameFromJSon(ByVal nodeName As Object) As String
        Return Nothing
    End Function

    Public Shared Function JsonToXmlString(
     ByVal json As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The two JSonToXML overloads differ in result type. This one returns text, and the
    ''' one-argument overload returns an XmlDocument.
    ''' </summary>
    Public Shared Function JSonToXML(
     ByVal json As String,
     ByVal hasHeaders As Boolean) As String
        Return Nothing
    End Function

    Public Shared Function JSonToXML(
     ByVal json As String) As System.Xml.XmlDocument
        Return Nothing
    End Function

    ''' <summary>
    ''' The root element defaults to "root". The DataSet schema is only written when
    ''' IncludeDataSetSchema is True.
    ''' </summary>
    Public Shared Function GetXMLData(
        ByVal data As String,
        Optional ByVal RootElementName As String = "root",
        Optional ByVal IncludeDataSetSchema As Boolean = False) As String
        Return Nothing
    End Function

    Public Shared Function GetJsonData(
    ByVal data As String) As String
        Return Nothing
    End Function

#End Region

#End Region

End Class

End Namespace
