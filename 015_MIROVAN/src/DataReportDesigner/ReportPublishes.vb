' ReportPublishes is the list of ReportPublish items and owns the XML store file, which also holds
' publish folders and logs. WriteStore builds one DataSet from a folder table, each publish's
' exported rows and a PublishLog table keyed by publish GUID, then writes it together with its
' schema. ReadStore reverses this and returns folders first, then publishes with their logs
' attached, for each LoadFolders to filter by type.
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
   ''' Seeds the base collection with a one-item list holding e.
   ''' </summary>
   Public Sub New(ByVal e As ReportPublish)
      MyBase.New(New List(Of ReportPublish) From {e})
   End Sub

#End Region

#Region " Follow Me "

   Public Function LoadFolders(Optional ByVal e As String = "") As Boolean
      ' e names the publish store file; its publishes, with their logs, replace the list.
      Me.Clear()
      ' Keeps only ReportPublish items; folders from the same store are skipped.
      For Each item As Object In ReadStore(e)
         If TypeOf item Is ReportPublish Then Me.Add(DirectCast(item, ReportPublish))
      Next
      Return True
   End Function

   ''' <summary>
   ''' The folders and publishes (each with its logs) kept in the store file, none when there is
   ''' no such file: a data set with a row for each folder, publish and log.
   ''' </summary>
   Public Shared Function ReadStore(ByVal storeFile As String) As Object()
      Dim items As New List(Of Object)
      ' A missing or empty path is not an error; the caller gets an empty array.
      If String.IsNullOrEmpty(storeFile) OrElse Not IO.File.Exists(storeFile) Then Return items.ToArray()
      Dim store As New DataSet()
      ' Auto mode uses the schema that WriteStore embeds, so Status, Type and TimeStamp come back
      ' typed.
      store.ReadXml(storeFile, XmlReadMode.Auto)
      If store.Tables.Contains("ReportPublishFolder") Then
         For Each row As DataRow In store.Tables("ReportPublishFolder").Rows
            items.Add(New ReportPublishFolder() With {.GUID = ReportTemplates.StoreText(row, "GUID"), .ParentGUID = ReportTemplates.StoreText(row, "ParentGUID"), .FolderName = ReportTemplates.StoreText(row, "FolderName"), .Description = ReportTemplates.StoreText(row, "Description")})
         Next
      End If
      If store.Tables.Contains("ReportPublish") Then
         Dim table As DataTable = store.Tables("ReportPublish")
         For Each row As DataRow In table.Rows
            ' Import takes a DataSet, so each row is copied into its own DataSet; Clone copies
            ' only the schema, leaving just this row in the copy.
            Dim one As New DataSet()
            one.Tables.Add(table.Clone())
            one.Tables(0).ImportRow(row)
            Dim publish As New ReportPublish()
            publish.Import(one)
            ' Logs is always assigned, even when empty, so loaded publishes never have Logs as
            ' Nothing.
            publish.Logs = New PublishLogs()
            If store.Tables.Contains("PublishLog") Then
               For Each logRow As DataRow In store.Tables("PublishLog").Rows
                  ' Every log row is checked against every publish, e.g. 3 publishes and 10 logs
                  ' make 30 comparisons.
                  If ReportTemplates.StoreText(logRow, "PublishGUID") = publish.GUID Then
                     publish.Logs.Add(New PublishLog() With {.GUID = ReportTemplates.StoreText(logRow, "GUID"), .Name = ReportTemplates.StoreText(logRow, "Name"), .Details = ReportTemplates.StoreText(logRow, "Details"), .Version = ReportTemplates.StoreText(logRow, "Version"), .Notes = ReportTemplates.StoreText(logRow, "Notes"), .Status = CType(logRow("Status"), ReportBuildItem.BuildStatuses), .Type = CType(logRow("Type"), PublishFile.PublishTypes), .TimeStamp = CDate(logRow("TimeStamp"))})
                  End If
               Next
            End If
            items.Add(publish)
         Next
      End If
      Return items.ToArray()
   End Function

   ''' <summary>
   ''' Writes the folders, publishes and their logs to the store file.
   ''' </summary>
   Public Shared Sub WriteStore(ByVal storeFile As String, ByVal folders As ReportFolders, ByVal publishes As ReportPublishes)
      Dim store As New DataSet("ReportPublishStore")
      ' The log table and its columns are defined before any publish is merged; their order must
      ' match the Rows.Add values below.
      ReportTemplates.AddFolderTable(store, "ReportPublishFolder", folders)
      Dim logTable As DataTable = store.Tables.Add("PublishLog")
      For Each column As String In {"PublishGUID", "GUID", "Name", "Details", "Version", "Notes"}
         logTable.Columns.Add(column, GetType(String))
      Next
      logTable.Columns.Add("Status", GetType(Integer))
      logTable.Columns.Add("Type", GetType(Integer))
      logTable.Columns.Add("TimeStamp", GetType(Date))
      For Each publish As ReportPublish In publishes
         ' Merge adds the exported rows, creating their table on the first publish.
         store.Merge(publish.Export())
         If publish.Logs IsNot Nothing Then
            For Each log As PublishLog In publish.Logs
               ' PublishGUID comes first, then the log fields, with enums stored as Integers that
               ' ReadStore casts back.
               logTable.Rows.Add(publish.GUID, log.GUID, log.Name, log.Details, log.Version, log.Notes, CInt(log.Status), CInt(log.Type), log.TimeStamp)
            Next
         End If
      Next
      ' Creates the parent folder after resolving a relative path; a folder that already exists is
      ' left as it is.
      IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(storeFile)))
      store.WriteXml(storeFile, XmlWriteMode.WriteSchema)
   End Sub

   Public Function CloseConnections() As Boolean
      Return True
   End Function

#End Region

End Class
End Namespace
