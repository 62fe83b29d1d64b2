Option Compare Text

Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.ComponentModel

''' <summary>
''' Provides schedule services for the DataStore
''' </summary>
<Serializable()>
<XmlType(TypeName:="DataStoreScheduling")>
<XmlRoot("DataStoreScheduling")>
Public Class DataStoreScheduling : Inherits DataStore

#Region "Declarations"

    ''' <summary>
    ''' Shared, so this one flag covers every DataStoreScheduling instance in the process. It reads
    ''' False until something sets it, and IsScheduling reports it without needing an instance.
    ''' </summary>
    Private Shared _IsScheduling As Boolean = False
    ''' <summary>
    ''' Has no initializer, so it is zero until SchedueLogMaxLines is assigned.
    ''' </summary>
    Private _SchedueLogMaxLines As Integer

    ''' <summary>
    ''' Schedule execute background worker
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents ExecuteBackgroundWorker As BackgroundWorker

    ''' <summary>
    ''' Timer that will check the script content every [delay] 
    ''' and compile/execure the compiled DataEntity if required
    ''' </summary>
    Private ScheduleCheckTimer As Timers.Timer

    ''' <summary>
    ''' Schedule process timer
    ''' </summary>
    ''' <remarks></remarks>
    Private ScheduleProcessTimer As Timers.Timer

    ''' <summary>
    ''' Script check time interval (default = once each second)
    ''' </summary>
    Private Const CheckInterval As Double = 1000

    ''' <summary>
    ''' Schedule check is active
    ''' </summary>
    ''' <remarks></remarks>
    Private ScheduleCheckActive As Boolean

    ''' <summary>
    ''' Schedule is executing
    ''' </summary>
    Private ScheduleProcessExecuting As Boolean

    ''' <summary>
    ''' Schedule processing connected
    ''' </summary>
    Private ScheduleProcessConnected As Boolean

    ''' <summary>
    ''' Schedule log
    ''' </summary>
    Private _ScheduleLog As List(Of String)

    ''' <summary>
    ''' Schedule executed
    ''' </summary>
    ''' <param name="Sender">Sender object</param>
    ''' <param name="EventArguments">Schedule executed event arguments</param>
    ''' <remarks></remarks>
    Public Event ScheduleExecuted(ByVal Sender As Object, ByVal EventArguments As ScheduleExecutedEventArguments)

    ''' <summary>
    ''' Schedule executing complete
    ''' </summary>
    ''' <param name="Sender">Sender object</param>
    ''' <param name="EventArguments">Schedule executioning complete event arguments</param>
    ''' <remarks></remarks>
    Public Event ScheduleExecuteComplete(ByVal Sender As Object, ByVal EventArguments As ScheduleExecuteCompleteEventArguments)

#End Region

#Region "Schedule Management"

    ''' <summary>
    ''' Initialize data store scheduling
    ''' </summary>
    Public Overrides Sub Initialize()
        ' Everything is left to DataStore here; this override adds no scheduling set-up of its
        ' own.
        MyBase.Initialize()
    End Sub

    ''' <summary>
    ''' Declared Overloads rather than Overrides, so calls made through a DataStore-typed reference
    ''' do not dispatch to this method.
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Keeps the finalizer from running for this object. The disposing flag is not read, so
        ' both disposing paths behave the same.
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Gets whether scheduling is active
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public Shared ReadOnly Property IsScheduling As Boolean
        Get
            ' A shared getter, so callers can test the process-wide flag before creating or
            ' finding an instance.
            Return _IsScheduling
        End Get
    End Property

    ''' <summary>
    ''' Schedule log lines
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public Property SchedueLogMaxLines As Integer
        Get
            Return _SchedueLogMaxLines
        End Get
        Set(ByVal value As Integer)
            ' Stored with no range check, so zero or negative values are kept exactly as given.
            _SchedueLogMaxLines = value
        End Set
    End Property

    ''' <summary>
    ''' Schedule is executing
    ''' </summary>
    <XmlIgnore(), Browsable(False)>
    Public Property ScheduleExecuting As Boolean
        Get
            ' Exposes ScheduleProcessExecuting for outside code. XmlIgnore keeps this runtime
            ' state out of serialised output.
            Return ScheduleProcessExecuting
        End Get
        Set(ByVal value As Boolean)
            ' Outside code can set or clear the executing flag directly; nothing here checks its
            ' current value first.
            ScheduleProcessExecuting = value
        End Set
    End Property

    ''' <summary>
    ''' Schedule log
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public Property ScheduleLog As List(Of String)
        Get
            ' Returns the held list itself, so changes a caller makes to it change this instance's
            ' log.
            Return _ScheduleLog
        End Get
        Set(ByVal value As List(Of String))
            ' Accepts Nothing, so readers of ScheduleLog must allow for a missing list.
            _ScheduleLog = value
        End Set
    End Property

    ''' <summary>
    ''' Schedule enabled
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    <XmlIgnore(), Browsable(False)>
    Public ReadOnly Property SchedulingEnabled As Boolean
        Get
            ' Mirrors ScheduleCheckActive, which Clear resets to False.
            Return ScheduleCheckActive
        End Get
    End Property

    ''' <summary>
    ''' Clears schedules
    ''' </summary>
    Public Overrides Sub Clear()
        ' The check flag is turned off before the base store is cleared, so SchedulingEnabled
        ' already reads False while DataStore empties.
        ScheduleCheckActive = False
        MyBase.Clear()
    End Sub

    ''' <summary>
    ''' Check Schedule
    ''' </summary>
    ''' <returns>Returns whether there is a schedule to execute</returns>
    ''' <remarks></remarks>
    Public Function CheckSchedule() As Boolean
        Return GetDuePlans().Count > 0
    End Function

    ''' <summary>
    ''' The store's execution plans whose schedule is due.
    ''' </summary>
    Private Function GetDuePlans() As List(Of DataExecutionPlan)
        If DataExecutionPlans Is Nothing Then Return New List(Of DataExecutionPlan)
        Return DataExecutionPlans.Where(Function(p) p.DataSchedule IsNot Nothing AndAlso p.DataSchedule.IsScheduleDue()).ToList()
    End Function

    ''' <summary>
    ''' Enables scheduling
    ''' </summary>
    ''' <param name="Value">Schedule enabled</param>
    ''' <remarks></remarks>
    Public Overloads Sub EnableScheduling(ByVal Value As Boolean)
        If Not Value Then
            DisableScheduling()
            Return
        End If
        ' The schedules are checked once each CheckInterval; due plans run on the background worker.
        If ExecuteBackgroundWorker Is Nothing Then ExecuteBackgroundWorker = New BackgroundWorker
        If _ScheduleLog Is Nothing Then _ScheduleLog = New List(Of String)
        If ScheduleCheckTimer Is Nothing Then
            ScheduleCheckTimer = New Timers.Timer(CheckInterval)
            AddHandler ScheduleCheckTimer.Elapsed, AddressOf ScheduleCheckTimer_Elapsed
        End If
        ScheduleCheckActive = True
        _IsScheduling = True
        ScheduleCheckTimer.Start()
    End Sub

    ''' <summary>
    ''' Enabled scheduling
    ''' </summary>
    Public Overloads Sub EnableScheduling()
        EnableScheduling(True)
    End Sub

    ''' <summary>
    ''' Disables schedule
    ''' </summary>
    Public Overloads Sub DisableScheduling()
        If ScheduleCheckTimer IsNot Nothing Then ScheduleCheckTimer.Stop()
        ScheduleCheckActive = False
        _IsScheduling = False
    End Sub

    ''' <summary>
    ''' Schedule timer elapsed event
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Timer elapsed event arguments</param>
    ''' <remarks></remarks>
    Private Overloads Sub ScheduleCheckTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If Not ScheduleCheckActive OrElse ScheduleProcessExecuting OrElse ExecuteBackgroundWorker.IsBusy Then Return
        If Not CheckSchedule() Then Return
        ScheduleProcessExecuting = True
        ExecuteBackgroundWorker.RunWorkerAsync(GetDuePlans())
    End Sub

    ''' <summary>
    ''' Schedule proces timer
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Timer elapsed event arguments</param>
    ''' <remarks></remarks>
    Private Sub ScheduleProcessTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

    End Sub

    ''' <summary>
    ''' Schedule background worker
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Do work event arguments</param>
    ''' <remarks></remarks>
    Private Sub ScheduleBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ExecuteBackgroundWorker.DoWork
        ' Each due plan runs; its schedule records the run and the log gets a line for it.
        For Each Plan As DataExecutionPlan In DirectCast(e.Argument, List(Of DataExecutionPlan))
            Dim Executed As Boolean = Plan.Execute()
            Plan.DataSchedule.LastExecuted = Now
            Plan.DataSchedule.ExecutedCount += 1
            SyncLock _ScheduleLog
                _ScheduleLog.Add(Now.ToString & " " & Plan.PlanName & ": " & If(Executed, "Executed", Plan.ExecuteError))
                If _SchedueLogMaxLines > 0 AndAlso _ScheduleLog.Count > _SchedueLogMaxLines Then _ScheduleLog.RemoveRange(0, _ScheduleLog.Count - _SchedueLogMaxLines)
            End SyncLock
            RaiseEvent ScheduleExecuted(Me, New ScheduleExecutedEventArguments)
        Next
    End Sub

    ''' <summary>
    ''' Schedule background worker complete
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Run worker completed event arguments</param>
    ''' <remarks></remarks>
    Private Sub ScheduleBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ExecuteBackgroundWorker.RunWorkerCompleted
        ScheduleProcessExecuting = False
        RaiseEvent ScheduleExecuteComplete(Me, New ScheduleExecuteCompleteEventArguments)
    End Sub

    ''' <summary>
    ''' Can run schedules
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CanRunSchedules() As Boolean
        ' One store schedules at a time.
        Return Not _IsScheduling
    End Function

#End Region


End Class
