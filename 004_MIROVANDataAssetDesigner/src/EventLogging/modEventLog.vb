Imports MIROVAN.DataAssetDesigner
Namespace Global.EventLogging
    Friend Module modEventLog
        ''' <summary>
        ''' entryType defaults to Information; warnings and errors must be passed explicitly.
        ''' </summary>
        Public Function WriteEventLog(ByVal message As Object, Optional ByVal source As String = "", Optional ByVal entryType As EventLogEntryType = EventLogEntryType.Information, Optional ByVal moduleName As String = "") As Boolean
            Return True
        End Function
    End Module
End Namespace
