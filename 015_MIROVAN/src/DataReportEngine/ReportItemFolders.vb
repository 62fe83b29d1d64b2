Namespace DataReportEngine
    ''' <summary>
    ''' All behaviour comes from EngineCollectionBase(Of ReportItemFolder).
    ''' </summary>
    <Serializable()> _
    Public Class ReportItemFolders
        Inherits EngineCollectionBase(Of ReportItemFolder)

        ''' <summary>
        ''' The GUID under which the folder is kept in this collection (its ItemKey, given a new
        ''' GUID the first time it is asked for); Nothing for a folder the collection does not hold.
        ''' </summary>
        Public Function GetFolderGUID(ByVal folder As ReportItemFolder) As String
            If folder Is Nothing OrElse Not Me.Contains(folder) Then Return Nothing
            If String.IsNullOrEmpty(folder.ItemKey) Then folder.ItemKey = Guid.NewGuid().ToString()
            Return folder.ItemKey
        End Function

    End Class
End Namespace
