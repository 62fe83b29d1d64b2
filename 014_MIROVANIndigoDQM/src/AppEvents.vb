Imports System.Text

''' <summary>
''' The AppEvents class provides methods to manage an handle events raised within the appliocation
''' </summary>
''' <remarks></remarks>
Public Class AppEvents
  Implements IDisposable
  ''' <summary>
  ''' The setter is public. Code that keeps the old builder keeps appending to it after a
  ''' replacement. StringBuilder members are not thread-safe, and background threads raise schedule
  ''' notifications, so appends from several threads need outside locking.
  ''' </summary>
  Public Shared Property EventLog As StringBuilder

  Shared Sub New()
    ' Starts empty, so EventLog is not Nothing unless a caller sets it so.
    EventLog = New StringBuilder

  End Sub

#Region " Data Events "

  ''' <summary>
  ''' Log updated event is triggered to handle/process messages
  ''' </summary>
  ''' <param name="msg">Message appened to the log record</param>
  ''' <remarks></remarks>
  Public Shared Event LogUpdated(ByVal msg As String)


  ''' <summary>
  ''' Schedule executed event
  ''' </summary>
  ''' <param name="Data">Schedule data</param>
  ''' <remarks></remarks>
  Public Shared Event ScheduleExecuted(ByVal data As Object)

#End Region


#Region " View Events "

  ''' <summary>
  ''' Triggers a notification to refresh the active views data
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Event RefershData()

  ''' <summary>
  ''' Triggers a notification to refresh the app das
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Event RefershStore()

  ''' <summary>
  ''' Raised on the instance a window holds: a run-time error, and a change of the store's name.
  ''' </summary>
  Public Event RuntimeError As EventHandler
  Public Event StoreNameChange As EventHandler

#End Region


#Region " Raise Events "

  ''' <summary>
  ''' Triggers a notification to update the log
  ''' </summary>
  ''' <param name="msg">Message to append to the log</param>
  ''' <remarks></remarks>
  Public Shared Sub OnLogUpdated(ByVal msg As String)
    EventLog.AppendLine(msg)
    RaiseEvent LogUpdated(msg)
  End Sub


  ''' <summary>
  ''' Triggers a notification to refresh the active views data
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnRefreshData()
    RaiseEvent RefershData()
  End Sub

  ''' <summary>
  ''' Triggers a notification to refresh the app das
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnRefreshStore()
    RaiseEvent RefershStore()
  End Sub


  ''' <summary>
  ''' Triggers a notification that a schedule has executed. Used by background threads to outputing data to the UI 
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnScheduleExecuted(ByVal data As Object)
    RaiseEvent ScheduleExecuted(data)
  End Sub


#End Region


  Public Shared Sub OnEvent(ByVal msg As String)
    OnLogUpdated(msg)
  End Sub

  ''' <summary>
  ''' Drops the handlers attached to this instance's events, as a window does when it closes.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    RuntimeErrorEvent = Nothing
    StoreNameChangeEvent = Nothing
  End Sub
End Class
