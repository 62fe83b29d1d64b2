' Extends DataSnapshot with a log ID and a plan ID, which tie a snapshot to one
' DataExecutionPlanLog entry and to its plan. Its functions send parameterized SQL to the
' inherited SelectImpl and DeleteImpl against the DataExecutionPlanSnapshots table. Keying on the
' plan ID covers every snapshot of a plan. Keying on the log ID covers only the snapshots of one
' execution.
Imports System.ComponentModel

Namespace DataAssetEngine
''' <summary>
''' DataExecutionPlanSnapshot holds a Snapshot taken during the Execution of a Data Execution Plan.
''' </summary>
<Serializable()> _
Public Class DataExecutionPlanSnapshot
    Inherits DataSnapshot

#Region "  ENGINE PROPERTIES  "

    Private _data_execution_plan_log_id As Int32
    Private _data_execution_plan_id As Int32

#End Region

#Region " CONSTRUCTORS / DESTRUCTORS "

    Public Sub New()

        'BASE
        MyBase.New()

    End Sub

#End Region

#Region " PROPERTIES "

    ''' <summary>
    ''' The log ID is the key that LoadSnapshot and DeleteSnapshot filter on. It matches the
    ''' identifier of a DataExecutionPlanLog row.
    ''' </summary>
    <[ReadOnly](True)> _
     Public Property DataExecutionPlanLogID() As Int32
        Get
            Return _data_execution_plan_log_id
        End Get
        Set(ByVal value As Int32)
            If (_data_execution_plan_log_id <> value) Then SetPropertyAndNotify("DataExecutionPlanLogID", _data_execution_plan_log_id, _data_execution_plan_log_id, value)
        End Set
    End Property

    <[ReadOnly](True)> _
      Public Property DataExecutionPlanID() As Int32
        Get
            Return _data_execution_plan_id
        End Get
        Set(ByVal value As Int32)
            If (_data_execution_plan_id <> value) Then SetPropertyAndNotify("DataExecutionPlanID", _data_execution_plan_id, _data_execution_plan_id, value)
        End Set
    End Property


#End Region

#Region " METHODS "

    Protected Overrides Sub GetRowDataItems()

    End Sub

    Protected Overrides Sub SetRowDataItems()

    End Sub

#End Region

#Region " FUNCTIONS "

    ''' <summary>
    ''' Orders by SnapshotStart in the SQL and passes the caller's sort_order to SelectImpl, which
    ''' is descending by default.
    ''' </summary>
    Public Function SelectSnapshots(ByVal data_execution_plan_id As Int32, _
                                   Optional ByVal sort_order As MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder = DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

        Return Me.SelectImpl("SELECT * FROM [DataExecutionPlanSnapshots] WHERE ([DataExecutionPlanID] = @DataExecutionPlanID) ORDER BY SnapshotStart;", Me.CreateDBParameter("@DataExecutionPlanID", data_execution_plan_id), sort_order)

    End Function

    ''' <summary>
    ''' Always passes an ascending sort order. The WHERE clause selects every row with this log ID,
    ''' so it is not limited to a single row.
    ''' </summary>
    Public Function LoadSnapshot(ByVal data_execution_plan_log_id As Integer) As Boolean

        Return Me.SelectImpl("SELECT * FROM [DataExecutionPlanSnapshots] WHERE ([DataExecutionPlanLogID] = @DataExecutionPlanLogID);", Me.CreateDBParameter("@DataExecutionPlanLogID", data_execution_plan_log_id), MIROVAN.DataEngine.Core.DataSource.DataRowSortOrder.Sort_Row_Asc)

    End Function

    Public Function DeleteSnapshot(ByVal data_execution_plan_log_id As Integer, _
                                  Optional ByRef out_NumberOfRecordsDeleted As Int32 = Nothing) As Boolean

        Return Me.DeleteImpl("DELETE FROM [DataExecutionPlanSnapshots] WHERE ([DataExecutionPlanLogID] = @DataExecutionPlanLogID);", Me.CreateDBParameter("@DataExecutionPlanLogID", data_execution_plan_log_id), out_NumberOfRecordsDeleted)

    End Function


    ''' <summary>
    ''' Removes the snapshots of every execution of the plan, whereas DeleteSnapshot removes only
    ''' those tied to one log entry.
    ''' </summary>
    Public Function DeleteSnapshots(ByVal data_execution_plan_id As Integer, _
                                  Optional ByRef out_NumberOfRecordsDeleted As Int32 = Nothing) As Boolean

        Return Me.DeleteImpl("DELETE FROM [DataExecutionPlanSnapshots] WHERE ([DataExecutionPlanID] = @DataExecutionPlanID);", Me.CreateDBParameter("@DataExecutionPlanID", data_execution_plan_id), out_NumberOfRecordsDeleted)

    End Function


#End Region

End Class
End Namespace
