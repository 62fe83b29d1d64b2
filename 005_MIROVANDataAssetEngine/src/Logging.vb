#Region " Imports "

Imports System.IO

#End Region

''' <summary>
''' Where the Data Asset Engine keeps its log files (ErrorConstants.GetDefaultLogFileName).
''' </summary>
Friend NotInheritable Class CalraNia

    ''' <summary>
    ''' The engine's log folder under the user's local application data; made when missing.
    ''' </summary>
    Friend Shared Function GetLogDirectory() As String
        Dim v_Directory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "DataAssetEngine", "Logs")
        Directory.CreateDirectory(v_Directory)
        Return v_Directory
    End Function

End Class

''' <summary>
''' Writes the engine's messages to its error log file, one dated line each.
''' </summary>
Friend NotInheritable Class Logger

    Private Shared ReadOnly _Instance As New Logger
    Private ReadOnly _Lock As New Object

    Private Sub New()
    End Sub

    Friend Shared ReadOnly Property Instance As Logger
        Get
            Return _Instance
        End Get
    End Property

    Friend Sub WriteToLog(ByVal Message As String)
        SyncLock _Lock
            File.AppendAllText(ErrorConstants.GetDefaultLogFileName(), DateTime.Now.ToString("s") & ErrorConstants.ERROR_LOG_DELIMITER & Message & Environment.NewLine)
        End SyncLock
    End Sub

End Class
