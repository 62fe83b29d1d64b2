Imports System.Text

''' <summary>
''' The AppEvents class provides methods to manage an handle events raised within the appliocation
''' </summary>
''' <remarks></remarks>
Public Class AppEvents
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

#End Region


#Region " Raise Events "

  ''' <summary>
  ''' Triggers a notification to update the log
  ''' </summary>
  ''' <param name="msg">Message to append to the log</param>
  ''' <remarks></remarks>
  Public Shared Sub OnLogUpdated(ByVal msg As String)

  End Sub


  ''' <summary>
  ''' Triggers a notification to refresh the active views data
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnRefreshData()

  End Sub

  ''' <summary>
  ''' Triggers a notification to refresh the app das
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnRefreshStore()

  End Sub


  ''' <summary>
  ''' Triggers a notification that a schedule has executed. Used by background threads to outputing data to the UI 
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub OnScheduleExecuted(ByVal data As Object)

  End Sub


#End Region


  Public Shared Sub OnEvent(ByVal msg As String)

  End Sub
End Class
