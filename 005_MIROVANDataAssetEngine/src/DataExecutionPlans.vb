' Holds the loaded execution plans and finds them by GUID string or by Guid, case-insensitively,
' so both lookup overloads reach the same plan. The result helpers go through those lookups to
' read a plan's ResultData, and the bulk methods walk every plan to clear its results or close its
' connections.
Imports System.ComponentModel

Imports MIROVAN.DataEngine.Core

<Serializable(), LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExecutionPlans
    Inherits EngineDataCollectionBase(Of DataExecutionPlan)
    Sub New()
        MyBase.New()

    End Sub
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExecutionPlans))

    End Sub

    ''' <summary>
    ''' Whether a plan has the given key (its GUID).
    ''' </summary>
    Public Function ContainsKey(ByVal Key As String) As Boolean

        ' OrdinalIgnoreCase matters because Guid.ToString() gives lowercase text, while a stored
        ' GUID string may be uppercase.
        Return Me.Exists(Function(Plan) String.Equals(Plan.GUID, Key, StringComparison.OrdinalIgnoreCase))

    End Function
    Public Function ContainsKey(ByVal Key As System.Guid) As Boolean

        Return Me.ContainsKey(Key.ToString())

    End Function
    ''' <summary>
    ''' The plan with the given key (its GUID), or Nothing.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal Key As String) As DataExecutionPlan
        Get
            ' When two plans share a GUID, Find returns the first in list order.
            Return Me.Find(Function(Plan) String.Equals(Plan.GUID, Key, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property
    Default Public Overloads ReadOnly Property Item(ByVal Key As System.Guid) As DataExecutionPlan
        Get
            Return Me.Item(Key.ToString())
        End Get
    End Property
    ''' <summary>
    ''' The plans.
    ''' </summary>
    Public ReadOnly Property Values As IEnumerable(Of DataExecutionPlan)
        Get
            ' Returns this collection itself, not a copy, so later changes to the list show
            ' through.
            Return Me
        End Get
    End Property
    ''' <summary>
    ''' The result data of the plans that have some.
    ''' </summary>
    Public Function GetResultData() As List(Of DataClass)

        Return (From Plan In Me Where Plan.ResultData IsNot Nothing Select Plan.ResultData).ToList()

    End Function

    Public Overloads Sub Clear()
        MyBase.Clear()


    End Sub
    Public Sub ClearResults()

        For Each Plan In Me
            Plan.ClearResult()
        Next

    End Sub
    Public Function HasResultData() As Boolean

        ' ToList never yields Nothing, so the count alone decides the result.
        Return Me.GetResultData IsNot Nothing AndAlso Me.GetResultData.Count > 0

    End Function
    Public Function HasResultData(ByVal Key As String) As Boolean

        ' Nothing here covers both a missing plan and a plan whose ResultData is Nothing.
        Return Me.GetResultData(Key) IsNot Nothing

    End Function
    Public Function HasResultData(ByVal Key As System.Guid) As Boolean

        Return Me.GetResultData(Key) IsNot Nothing

    End Function
    Public Function GetResultData(ByVal Plan As String) As Object

        If Me.ContainsKey(Plan) = True Then

            Return Me.Item(Plan).ResultData

        End If

        Return Nothing

    End Function
    Public Function GetResultData(ByVal Key As System.Guid) As Object

        If Me.ContainsKey(Key) = True Then

            Return Me.Item(Key).ResultData

        End If

        Return Nothing

    End Function
    Public Function GetResultData(ByVal DataExecutionPlan As DataExecutionPlan) As DataClass

        If Me.ContainsKey(DataExecutionPlan.GUID) = True Then

            Return Me.Item(DataExecutionPlan.GUID).ResultData

        End If

        Return Nothing

    End Function
    Public Function HasScheduled(ByVal Plan As DataExecutionPlan) As Boolean

        ' Looks up the entry whose GUID matches Plan.DataScheduleID and returns its HasScheduled;
        ' when no entry has that key, AndAlso returns False without reading HasScheduled.
        Dim HasPlan As Boolean = Me.ContainsKey(Plan.DataScheduleID)

        Return HasPlan AndAlso Me(Plan.DataScheduleID).HasScheduled

    End Function
    ''' <summary>
    ''' Every plan's connections are closed. A failure on one plan does not stop the loop;
    ''' True only when every plan's connections closed.
    ''' </summary>
    Public Function CloseConnections() As Boolean

        Dim Closed As Boolean = True
        For Each Plan In Me.Values

            ' The close call runs before the AndAlso, so an earlier failure cannot short-circuit
            ' the calls for later plans; Err holds True when that plan's connections closed.
            Dim Err As Boolean = Plan.Connections.CloseConnections()
            Closed = Closed AndAlso Err

        Next
        Return Closed

    End Function
End Class
