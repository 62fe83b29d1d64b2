' Produces XSD text for a DataSet, either one taken from XMLData.DataStructure.GetDS or one built
' by inferring tables from XML text.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports MIROVAN.DataReportEngine

Namespace DataReportEngine
  Public Class XMLSchemas

    Public Shared Function GetXSD(ByVal o) As String
      Return GetXSD(XMLData.DataStructure.GetDS(o))

    End Function
    Public Shared Function GetXSD(ByVal ds As DataSet) As String

      Dim xsd As System.IO.StringWriter = New System.IO.StringWriter
      ' A Nothing DataSet yields an empty string rather than an exception.
      If Not ds Is Nothing AndAlso Not ds.Tables Is Nothing Then
        ds.WriteXmlSchema(xsd)
      End If
      Return xsd.ToString

    End Function
    Public Shared Function GetInferredXSD(s As String) As String

      If String.IsNullOrEmpty(s) Then Return ""
      Dim ds As New DataSet
      ' DTD processing is prohibited, so input with a DOCTYPE throws instead of being read.
      ' InferSchema then turns repeated or nested elements into tables and columns.
      Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
      Using reader As XmlReader = XmlReader.Create(New StringReader(s), settings)
        ds.ReadXml(reader, XmlReadMode.InferSchema)
      End Using
      Return GetXSD(ds)

    End Function
  End Class
End Namespace
