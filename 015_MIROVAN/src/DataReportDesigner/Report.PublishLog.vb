' PublishLog extends ReportBuildItem, whose GUID, Name, Status, Details and TimeStamp Publish
' fills, adding the output Type, a Version and Notes. PublishLogs is the collection that
' ReportPublish.Logs holds, and ReadStore and WriteStore carry all eight fields through the
' PublishLog table.
Imports System.ComponentModel

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
<Serializable()> _
Public Class PublishLog
   Inherits MIROVAN.DataReportEngine.ReportBuildItem

#Region "  Public properties - report publish log "

   ''' <summary>
   ''' Publish sets this to HTML; the store keeps it as an Integer.
   ''' </summary>
   <[ReadOnly](True)> _
   <Category("Publish")> _
   <DisplayName("Type")> _
   <Description("The Publish Type for Publishing Content to the Web as HTML, PDF, DocX or Text.")> _
   <Editor(GetType(MIROVAN.DataReportEngine.FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <RefreshProperties(RefreshProperties.All)> _
   Public Property Type() As PublishFile.PublishTypes

   <Category("Publish")> _
   <DisplayName("Version")> _
   <Description("The Publish Report Version.")> _
   Public Property Version() As String

   <Category("Publish")> _
   <Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor))> _
   <DisplayName("Notes")> _
   <Description("The Report Publish Notes.")> _
   Public Property Notes() As String

#End Region

End Class

<Serializable()> _
Public Class PublishLogs
   Inherits EngineDataCollectionBase(Of PublishLog)
End Class

End Namespace
