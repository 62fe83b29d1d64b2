' ReportPublishFolder is a ReportFolder whose XML type and root name match the ReportPublishFolder
' table in the publish store; ReportPublishFolders is its list. LoadFolders empties the list and
' refills it with only the folder entries that ReadStore returns, leaving out publishes.
Imports System.ComponentModel
Imports System.Xml.Serialization

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
<Serializable()> _
<DefaultProperty("ID")> _
<XmlType("ReportPublishFolder"), XmlRoot("ReportPublishFolder")> _
Public Class ReportPublishFolder
   Inherits ReportFolder

#Region " Constructors "

   Public Sub New()
      MyBase.New()
   End Sub

   Public Sub New(ByVal e As DataSource)
      MyBase.New(e)
   End Sub

#End Region

End Class

<Serializable()> _
Public Class ReportPublishFolders
   Inherits ReportFolders

#Region "Public Constructors"
   Public Sub New()
      MyBase.New()
   End Sub

   Public Sub New(ByVal e As ReportPublishFolder)
      MyBase.New()
      Me.Add(e)
   End Sub
#End Region

#Region "  Follow Me "

   Public Overrides Function LoadFolders(Optional ByVal e As String = "") As Boolean
      ' e names the publish store file; its folders replace the list.
      Me.Clear()
      ' An empty or missing store path yields no items, so the list ends up empty while the method
      ' still returns True.
      For Each item As Object In ReportPublishes.ReadStore(e)
         If TypeOf item Is ReportPublishFolder Then Me.Add(DirectCast(item, ReportPublishFolder))
      Next
      Return True
   End Function

#End Region

End Class
End Namespace
