Namespace DataReportEngine
    ''' <summary>
    ''' All behaviour comes from EngineCollectionBase(Of ReportItemFolder).
    ''' </summary>
    <Serializable()> _
    Public Class ReportItemFolders
        Inherits EngineCollectionBase(Of ReportItemFolder)


    End Class
End Namespace
