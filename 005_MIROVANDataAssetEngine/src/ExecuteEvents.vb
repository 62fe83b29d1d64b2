''' <summary>
''' The progress of a running execution: its status, message and progress (0 to 100).
''' </summary>
Public Class ExecuteProgressEventArgs
    Inherits EventArgs

    Private ReadOnly m_ExecuteStatus As String
    Private ReadOnly m_Message As String
    Private ReadOnly m_Progress As Integer

    Public Sub New(ByVal ExecuteStatus As String, ByVal Message As String, ByVal Progress As Integer)
        m_ExecuteStatus = ExecuteStatus
        m_Message = Message
        m_Progress = Progress
    End Sub

    Public ReadOnly Property ExecuteStatus As String
        Get
            Return m_ExecuteStatus
        End Get
    End Property

    Public ReadOnly Property Message As String
        Get
            Return m_Message
        End Get
    End Property

    Public ReadOnly Property Progress As Integer
        Get
            Return m_Progress
        End Get
    End Property

End Class

''' <summary>
''' An execution has finished.
''' </summary>
Public Class ExecutedEventArgs
    Inherits EventArgs
End Class

''' <summary>
''' The data store is loading its items.
''' </summary>
Public Class LoadProgressEventArgs
    Inherits EventArgs
End Class

''' <summary>
''' A scheduled item has run.
''' </summary>
Public Class ScheduleExecutedEventArguments
    Inherits EventArgs
End Class

''' <summary>
''' The scheduled items due have all run.
''' </summary>
Public Class ScheduleExecuteCompleteEventArguments
    Inherits EventArgs
End Class

Partial Public Class FilePackage

    ''' <summary>
    ''' The package has been built.
    ''' </summary>
    Public Delegate Sub PackageExecutedEventHandler(ByVal sender As Object)

    ''' <summary>
    ''' One file has been added to the package: its name and size, and its number of the count.
    ''' </summary>
    Public Delegate Sub UpdateProgressEventHandler(ByVal sender As Object, ByVal filename As String, ByVal filesize As Integer, ByVal filenumber As Integer, ByVal filecount As Integer)

End Class
