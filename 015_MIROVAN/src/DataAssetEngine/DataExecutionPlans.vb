' Collection of DataExecutionPlan objects built on EngineDataCollectionBase. Clear shadows the
' base Clear and simply calls it. The parameterless HasResultData checks each plan through the
' Guid overload and reports False as soon as one plan does not have result data. In the code
' shown, the single-plan overloads return fixed values: HasResultData returns True, and
' GetResultData returns Nothing.
Imports System.Xml.Serialization

Namespace DataAssetEngine
''' <summary>
''' Metadata
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class DataExecutionPlans
    Inherits MIROVAN.DataEngine.Core.EngineDataCollectionBase(Of DataExecutionPlan)


    Public Sub New()

        MyBase.New()

    End Sub

    ' CLEAR
    Public Shadows Sub Clear()

        ' Base Class (Metadata) Clear
        MyBase.Clear()

    End Sub


    ' CLEAR RESULTS
    Public Sub ClearResults()

    End Sub

    ' HAS RESULT DATA
    Public Overloads Function HasResultData() As Boolean

        ' EXECUTION RESULTS EMPTY ?
        If (Me Is Nothing) Then Return False
        ' An empty collection never enters the loop and so returns True.
        For Each _epr As DataExecutionPlan In Me
            Dim _has_result_data As Boolean = Me.HasResultData(_epr.GUID)
            If (_has_result_data = False) Then Return False
        Next

        ' RETURN VALUE
        Return True

    End Function

    ' HAS RESULT
    Public Overloads Function HasResultData(ByVal execution_plan_name As String) As Boolean

        Return True

    End Function

    Public Overloads Function HasResultData(ByVal execution_plan_guid As Guid) As Boolean

        Return True

    End Function

    ' GET RESULT DATA
    Public Overloads Function GetResultData(ByVal execution_plan_name As String) As Object

        Return Nothing

    End Function

    Public Overloads Function GetResultData(ByVal execution_plan_guid As Guid) As Object

        Return Nothing

    End Function

    Public Overloads Function GetResultData(ByVal execution_plan As DataExecutionPlan) As MIROVAN.DataEngine.Core.DataClass

        Return Nothing

    End Function

    ' HAS SCHEDULED
    Public Function HasScheduled(ByVal execution_plan As DataExecutionPlan) As Boolean

        ' Nothing converts to False for a Boolean return, so this returns False, and
        ' CloseConnections below does the same.
        Return Nothing

    End Function

    ' CLOSE CONNECTIONS
    Public Function CloseConnections() As Boolean

        Return Nothing

    End Function

End Class
End Namespace
