Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetEngine.DataStore

Namespace DataReportDesigner
<Serializable()> _
Public Class ReportPublishes
   Inherits EngineDataCollectionBase(Of ReportPublish)

#Region " Public Constuctors - report publishes "

   Public Sub New()
   End Sub

   ''' <summary>
   ''' The list passed to the base holds exactly one element. Passing Nothing gives a list with one
   ''' Nothing item rather than an empty one.
   ''' </summary>
   Public Sub New(ByVal e As ReportPublish)
      MyBase.New(New List(Of ReportPublish) From {e})
   End Sub

#End Region

#Region " Follow Me "

   Public Function LoadFolders(Optional ByVal e As String = "") As Boolean
      Return True
   End Function

   Public Function CloseConnections() As Boolean
      Return True
   End Function

#End Region

End Class
End Namespace
